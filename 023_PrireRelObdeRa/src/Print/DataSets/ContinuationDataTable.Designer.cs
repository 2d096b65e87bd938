using System;
using System.Data;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Journal;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa.Print.DataSets
{
    public class ContinuationDataTable : DataTable
    {
        public ContinuationDataTable() : base("continuation")
        {
            Columns.Add("continuationCategoryAsString", typeof(string));
            Columns.Add("continuationTypeAsString", typeof(string));
            Columns.Add("creator", typeof(string));
            Columns.Add("date", typeof(DateTime));
            Columns.Add("richText", typeof(string));
            Columns.Add("text", typeof(string));
            Columns.Add("status", typeof(string));
        }

        internal void AddContinuation(ParentObject parentObject)
        {
            var bm = new ContinuationBusinessManager(parentObject.EntityId);
            foreach (var continuationLine in bm.getContinuationLines())
            {
                var obj = continuationLine.getInstanceJeo();
                var status = obj.DiagnosisStatusClassId;
                if (status == DiagnoseStatus.CANCELLED.SKSCode ||
                    status == DiagnoseStatus.COMPLETED.SKSCode)
                {
                    var row = NewRow();
                    row["continuationCategoryAsString"] = continuationLine.ContinuationCategoryAsString;
                    row["continuationTypeAsString"] = continuationLine.ContinuationTypeAsString;
                    row["creator"] = (object)continuationLine.Creator?.Name ?? DBNull.Value;
                    row["date"] = continuationLine.Date;
                    row["richText"] = continuationLine.RichText;
                    row["text"] = continuationLine.Text;
                    row["status"] = DiagnoseStatus.ResolveStatusText(continuationLine.getInstanceJeo().DiagnosisStatusClassId);
                    Rows.Add(row);
                }
            }
        }

        internal void AddContinuation(ChildObject childObject, ChildJournalPrintOptions childJournalPrintOptions)
        {
            var bm = new ContinuationBusinessManager(childObject.ChildId);

            foreach (var continuationLine in bm.getContinuationLines())
            {
                if (childJournalPrintOptions != null)
                    if (childJournalPrintOptions.ContinuationRangeBegin != null)
                        if (childJournalPrintOptions.ContinuationRangeEnd != null)
                        {
                            if (continuationLine.Date < childJournalPrintOptions.ContinuationRangeBegin.Value.Date) continue;
                            if (continuationLine.Date > childJournalPrintOptions.ContinuationRangeEnd.Value) continue;
                        }


                var obj = continuationLine.getInstanceJeo();
                var status = obj.DiagnosisStatusClassId;
                if (status == DiagnoseStatus.CANCELLED.SKSCode ||
                    status == DiagnoseStatus.COMPLETED.SKSCode)
                {
                    var row = NewRow();
                    row["continuationCategoryAsString"] = continuationLine.ContinuationCategoryAsString;
                    row["continuationTypeAsString"] = continuationLine.ContinuationTypeAsString;
                    row["creator"] = (object)continuationLine.Creator?.Name ?? DBNull.Value;
                    row["date"] = continuationLine.Date;
                    row["richText"] = continuationLine.RichText;
                    row["text"] = continuationLine.Text;
                    row["status"] = DiagnoseStatus.ResolveStatusText(continuationLine.getInstanceJeo().DiagnosisStatusClassId);
                    Rows.Add(row);
                }
            }
        }
    }

}
