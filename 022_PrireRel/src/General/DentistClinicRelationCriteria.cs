/*
 * Adds nothing to DentistClinicRelationObject beyond a public parameterless constructor.
 */
namespace PrireRel.General
{
  #region

  using PrireRel.Data.Filters;

  #endregion

  /// <summary>
  /// Summary description for DentistClinicRelationCriteria.
  /// </summary>
  public class DentistClinicRelationCriteria : DentistClinicRelationObject
  {
    #region Ctor

    public DentistClinicRelationCriteria()
    {}

    #endregion
  }
}
