using System;
using System.Data.SqlClient;

using PrireRel.Data.BL;
using PrireRel.CybeTor.BusinessManagers;
using PrireRel.CybeTor.Patient.BM;
using PrireRel.CybeTor.Patient.UI.Transfer;

using MessageBox = PrireRel.Windows.Forms.MessageBox;

namespace PrireRel.CybeTor.Journal.UI.Transfer.Threads
{
    /// <summary>
    /// Raised when the export thread ends, with its result.
    /// </summary>
    internal delegate void JournalExportThreadDoneEventHandler(Object sender, JournalExportThreadDoneEventArgs e);
}
