/*
 * Sets exportBatchId to 0 wherever it is NULL, so bitwise filters such as MedComTask's
 * "exportBatchId & 2 = 0" also select these rows.
 */
using PrireRel.CybeTor.PRIDANIA.Export.Client.Base;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Tasks.PrepareDatabase
{
    class PrepareDatabaseTask: IRunnableTask
    {
        private string taskname = "PrepareDatabaseTask";

        #region IRunnableTask Members

        public bool Run()
        {
            // The affected row count is ignored and Run always reports success.
            DataManager.ExecuteNonQuery( "UPDATE PRIDANIAInvoice SET exportBatchId = 0 WHERE exportBatchId is NULL", DataManager.ActiveConnection( "PrireRel" ) );
            return true;
        }

        public string Taskname
        {
            get
            {
                return taskname;
            }
            set
            {
                taskname = value;
            }
        }

        #endregion
    }
}
