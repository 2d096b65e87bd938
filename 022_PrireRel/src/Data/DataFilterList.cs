using System.Collections.Generic;
using PrireRel.Data.Filters;

namespace PrireRel.Data
{
    /// <summary>
    /// The filters of a data list; an object is in the list when every filter includes it.
    /// </summary>
    public class DataFilterList : List<DataFilter>
    {
    }
}
