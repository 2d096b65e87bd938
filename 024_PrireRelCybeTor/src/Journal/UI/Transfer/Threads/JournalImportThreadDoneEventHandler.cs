/*
 * Handler signature for the import thread's completion, passing JournalImportThreadDoneEventArgs.
 */
using System;
using System.Data.SqlClient;
using System.Windows.Forms;

using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Patient.BM;


namespace PrireRel.CybeTor.Journal.UI.Transfer.Threads
{
    internal delegate void JournalImportThreadDoneEventHandler(Object sender, JournalImportThreadDoneEventArgs e);
}
