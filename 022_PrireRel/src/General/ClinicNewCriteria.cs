namespace PrireRel.General
{
  #region

  using PrireRel.Data;
  using PrireRel.Data.Filters;

  #endregion

  /// <summary>
  /// Summary description for ClinicNewCriteria.
  /// </summary>
  public class ClinicNewCriteria : ClinicObject
  {
    #region Ctor

    /// <summary>
    /// Criteria object for clinic searches; it carries the clinic fields used as filter values.
    /// </summary>
    public ClinicNewCriteria()
    {}

    #endregion
  }
}
