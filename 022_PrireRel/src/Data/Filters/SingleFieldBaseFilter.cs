/*
 * Base for filters on one named field, holding the field name and the constants that derived
 * filters write into criteria.
 */
namespace PrireRel.Data.Filters
{
    public abstract class SingleFieldBaseFilter : DataFilter
    {
        #region Constants
        protected static string COMPARE_NOT = "not";
        protected static string DUMMY_VALUE = "";
        #endregion
        protected string _FieldName;
        public SingleFieldBaseFilter(string FieldName)
        {
            _FieldName = FieldName;
        }

    }
}
