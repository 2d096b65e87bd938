namespace PrireRel.General
{
  #region

  using PrireRel.Data.Filters;

  #endregion

  /// <summary>
  /// Summary description for CountyCriteria.
  /// </summary>
  public class CountyCriteria : CountyObject
  {
    #region Ctor

    /// <summary>
    /// Criteria object for county searches.
    /// </summary>
    public CountyCriteria()
    {}

    #endregion
  }
}
