using System;
using System.Data.SqlClient;

using PrireRel.CybeTor.Patient.BM;


namespace PrireRel.CybeTor.Journal.UI.Transfer.Threads
{
    /// <summary>
    /// Raised when the export thread ends, with its result.
    /// </summary>
    internal delegate void JournalExportThreadDoneEventHandler(Object sender, JournalExportThreadDoneEventArgs e);
}
