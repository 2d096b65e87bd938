/*
 * Builds the XmlDocument for a CheckBehandlerDataObject by passing it to AbstractCommand's Build
 * together with the fixed name "CheckBehandlerList".
 */
using PrireRel.CybeTor.Journal.Transfer.DL.DataObjects;
using PrireRel.Data;

namespace PrireRel.CybeTor.Journal.Transfer.DL
{
    public class CheckBehandlerCommand : AbstractCommand
    {
        #region Methods

        public System.Xml.XmlDocument Build(CheckBehandlerDataObject dataObject)
        {
            return base.Build(dataObject, "CheckBehandlerList");
        }

        #endregion
    }
}
