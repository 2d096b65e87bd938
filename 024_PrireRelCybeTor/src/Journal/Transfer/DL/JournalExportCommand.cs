/*
 * Builds an XmlDocument from a JournalTransferDataObject through AbstractCommand's Build under
 * "JournalExport"; JournalImportCommand takes the same object type but passes "JournalImport".
 */
using PrireRel.CybeTor.Journal.Transfer.DL.DataObjects;
using PrireRel.Data;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.DL
{
    public class JournalExportCommand : AbstractCommand
    {
        #region Methods

        public XmlDocument Build(JournalTransferDataObject dataObject)
        {
            return base.Build(dataObject, "JournalExport");
        }

        #endregion
    }
}
