/*
 * Empty placeholder class with only a no-argument constructor and no state or behaviour.
 */
using PrireRel;
using PrireRel.Controls;

namespace PrireRel.CybeTor.Journal.UI.SelectSchemaToView
{
    public class FilterSchemaToView
    {
        #region Constructor

        public FilterSchemaToView()
        {
        }

        #endregion Constructor
    }
}
