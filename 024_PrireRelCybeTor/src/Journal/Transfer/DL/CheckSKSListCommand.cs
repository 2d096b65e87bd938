/*
 * Builds the XmlDocument for a CheckSKSListDataObject by passing it to AbstractCommand's Build
 * together with the fixed name "CheckSKSList".
 */
using PrireRel.CybeTor.Journal.Transfer.DL.DataObjects;
using PrireRel.Data;

namespace PrireRel.CybeTor.Journal.Transfer.DL
{
    public class CheckSKSListCommand : AbstractCommand
    {
        #region Methods

        public System.Xml.XmlDocument Build(CheckSKSListDataObject dataObject)
        {
            return base.Build(dataObject, "CheckSKSList");
        }

        #endregion
    }
}
