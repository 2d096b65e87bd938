namespace PrireRel.General
{
  #region

  using PrireRel.Data.Filters;

  #endregion

  /// <summary>
  /// Summary description for CountryCriteria.
  /// </summary>
  public class CountryCriteria : CountryObject
  {
    #region Ctor

    /// <summary>
    /// Criteria object for country searches.
    /// </summary>
    public CountryCriteria()
    {}

    #endregion
  }
}
