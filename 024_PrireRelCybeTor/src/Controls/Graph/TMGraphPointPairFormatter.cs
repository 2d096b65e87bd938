/*
 * Holds display names and unit labels for a point's X and Y values as four plain strings. The
 * setters do no checks, and nothing shown here reads these values or ties them to
 * TMGraphPointPair's format strings.
 */
namespace PrireRel.CybeTor.Controls.Graph
{
    public class TMGraphPointPairFormatter
    {
        private string _strXValueName;
        public string XValueName
        {
            set
            {
                this._strXValueName = value;
            }
            get
            {
                return this._strXValueName;
            }
        }

        private string _strYValueName;
        public string YValueName
        {
            set
            {
                this._strYValueName = value;
            }
            get
            {
                return this._strYValueName;
            }
        }

        private string _strXValueUnit;
        /// <summary>
        /// The property is named XUnitLabel, but its backing field is _strXValueUnit; YUnitLabel
        /// pairs with _strYValueUnit the same way.
        /// </summary>
        public string XUnitLabel
        {
            set
            {
                this._strXValueUnit = value;
            }
            get
            {
                return this._strXValueUnit;
            }
        }

        private string _strYValueUnit;
        public string YUnitLabel
        {
            set
            {
                this._strYValueUnit = value;
            }
            get
            {
                return this._strYValueUnit;
            }
        }
    }
}
