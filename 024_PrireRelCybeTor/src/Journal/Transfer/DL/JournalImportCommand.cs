/*
 * Builds an XmlDocument from a JournalTransferDataObject through AbstractCommand's Build under
 * "JournalImport"; only that name sets it apart from JournalExportCommand.
 */
using PrireRel.CybeTor.Journal.Transfer.DL.DataObjects;
using PrireRel.Data;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.DL
{
    public class JournalImportCommand : AbstractCommand
    {
        #region Methods

        public XmlDocument Build(JournalTransferDataObject dataObject)
        {
            return base.Build(dataObject, "JournalImport");
        }

        #endregion
    }
}
