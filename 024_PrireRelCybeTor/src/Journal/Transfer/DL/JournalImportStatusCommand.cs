/*
 * Builds an XmlDocument from a JournalTransferStatusDataObject through AbstractCommand's Build
 * under the fixed name "JournalImportStatus", returning the base result unchanged.
 */
using PrireRel.CybeTor.Journal.DL.Transfer.DataObjects;
using PrireRel.Data;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.DL
{
    public class JournalImportStatusCommand : AbstractCommand
    {
        #region Methods

        public XmlDocument Build(JournalTransferStatusDataObject dataObject)
        {
            return base.Build(dataObject, "JournalImportStatus");
        }

        #endregion
    }
}
