/*
 * Exports settled invoices as accounting rows. Run selects status-300 invoices older than the
 * retention setting and turns each invoice with a valid CPR into row objects, chosen by the sign
 * of its total. After the loop it writes the rows to files and then records their export ids
 * through DBHelper. Two counters, an export detail id and a reference number, are seeded from
 * DBHelper and advanced through ref parameters as rows are built. Rows collect in three instance
 * lists that the finalize methods read once the loop has finished.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.Reflection;
using System.Text;
using log4net;
using System.Configuration;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Base;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Economy;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.ObjectWriters;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.Prisme;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Tasks.Prisme
{
    internal class GE550010QTask : IRunnableTask
    {
        /// <summary>
        /// The task name defaults to "GE550010QTask" and can be replaced through this property.
        /// </summary>
        public string Taskname { get => taskname; set => taskname = value; }

        private string taskname = "GE550010QTask";
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// These lists are filled during Run's loop and read afterwards by the writers and
        /// UpdateExportId. A debit/credit pair is added together or not at all.
        /// </summary>
        private readonly List<IRow> G68Rows = new List<IRow>();
        private readonly List<IRow> G69Rows = new List<IRow>();
        private readonly List<IRow> DebitorRows = new List<IRow>();
        public bool Run()
        {
            string retention = ConfigurationManager.AppSettings["Retention"];
            double retentionDays;
            // A missing or non-numeric Retention setting leaves retentionDays at 0, which puts the
            // cutoff at the current database time. Formatting with the invariant culture keeps a
            // decimal point, such as 1.5, inside the SQL text.
            double.TryParse(retention, NumberStyles.Float, CultureInfo.InvariantCulture, out retentionDays);
            // The query keeps invoices with status 300, bit 0 of exportBatchId clear, and
            // lastUpdatedDate earlier than GetDate() minus that many days. For example, GetDate()
            // - 7 means seven days ago.
            var invoices = DataManager.Execute("SELECT * FROM PRIDANIAInvoice WHERE invoiceStatus = 300 AND exportBatchId & 1 = 0 AND lastUpdatedDate < (GetDate() - " + retentionDays.ToString(CultureInfo.InvariantCulture) + ")", "PrireRel");

            if (invoices.Rows.Count < 1)
            {
                log.Info("Found 0 invoices waiting to be processed, exiting task!");
                // Returns false only when nothing was selected. A run that selects invoices but
                // builds no rows returns true further down.
                return false;
            }

            log.Info("Processing " + invoices.Rows.Count + " new invoices");

            var debitorCounter = new HashMatchCounter();

            string cpr;
            int invoiceId;
            double total, bkGrantTotal, grantFromTCard;
            int elderCarePlan;
            // New ids continue upward from the values DBHelper returns. The rollbacks below undo
            // increments for pairs that were not built.
            int maxExportDetailId = DBHelper.GetMaxExportId();
            int refNr = DBHelper.GetMaxTransactionId();
            foreach (DataRow row in invoices.Rows)
            {
                cpr = DBHelper.GetCPRFromPatientId(int.Parse(row["patientId"].ToString()));

                // An invoice whose CPR fails the mod-11 check is logged and produces no rows.
                if (!PrismeTaskHelper.IsValidCPR(cpr))
                {
                    log.Warn("Skipping row: invalid CPR " + cpr + " invoice nr." + row["invoiceId"]);
                    continue;                    
                }

                invoiceId = int.Parse(row["invoiceId"].ToString());

                total = double.Parse(row["total"].ToString());
                // Both BK grant columns are summed and passed as the tooth-card amount, and
                // grantFromTCard is passed as the health-card amount.
                bkGrantTotal = double.Parse(row["bkGrantWithoutTCard"].ToString()) + double.Parse(row["bkGrantWithTCard"].ToString());
                grantFromTCard = double.Parse(row["grantFromTCard"].ToString());
                elderCarePlan = int.Parse(row["elderCarePlan"].ToString());

                // A positive total gives internal transfers plus a debtor row, a zero total gives
                // internal transfers only, and a negative total gives a G68/G69 payout pair.
                if (total > 0)
                {
                    MakeInternalTransfers(ref refNr, ref maxExportDetailId, invoiceId, bkGrantTotal, grantFromTCard, elderCarePlan);
                    MakeExternalTransfers(debitorCounter, ref refNr, cpr, invoiceId);
                }
                else if (total == 0)
                {
                    MakeInternalTransfers(ref refNr, ref maxExportDetailId, invoiceId, bkGrantTotal, grantFromTCard, elderCarePlan);
                    
                }
                else if (total < 0)
                {
                    var G68Row = new G68Row();
                    var G69Row = new G69Row();

                    // Both calls get this same incremented maxExportDetailId, and each takes the
                    // next refNr.
                    maxExportDetailId++;
                    bool G68 = G69Row.CreateByInvoiceId(invoiceId, maxExportDetailId, ++refNr, TransferType.NemKonto, total, TransferAction.Debet, ConfigurationManager.AppSettings["UdbetalingFra"], "CPR: " + DBHelper.GetCPRFromPatientId(int.Parse(row["patientId"].ToString())));
                    bool G69 = G68Row.CreateByInvoiceId(invoiceId, maxExportDetailId, ++refNr, TransferType.NemKonto, total, "+", "CPR", "Udbetaling af tilgodehavende fra Eksempelby Tandklinik");

                    if (G68 && G69)
                    {
                        G68Rows.Add(G68Row);
                        G69Rows.Add(G69Row);
                        continue;
                    }
                    // Reaching this test means the two rows did not both succeed, so the
                    // non-short-circuit OR is true when exactly one did. The exception leaves Run
                    // before any file is written.
                    if (G68 | G69)
                    {
                        throw new Exception("One or the Other");
                    }
                    // Neither row was created, so the detail id taken above is given back.
                    maxExportDetailId--;

                }
                else
                {
                    // All three comparisons fail only for a NaN total, so that case is logged and
                    // skipped here.
                    log.Warn("Skipping row: Payment = 0,00kr invoice nr." + row["invoiceId"]);
                }
            }

            // This counts rows, not invoices. A positive invoice whose card pairs both succeed
            // yields five rows.
            int count = G68Rows.Count + G69Rows.Count + DebitorRows.Count;

            if (count == 0)
            {
                log.Info("No invoices found applicable for processing");
                // Returns true even though nothing is written or marked.
                return true;
            }

            log.Info("Generated " + count + " economy transactions");

            if (DebitorRows.Count > 0)
            {
                var debitorWriter = new DebitorWriter();
                // The debtor file is written before the G68_G69 file. An exception from either
                // writer ends Run before any invoice is marked.
                debitorWriter.Write(FinalizeDebitor());
            }
            if (G68Rows.Count > 0 || G69Rows.Count > 0)
            {
                var G68G69Writer = new G68G69Writer("G68_G69");
                // One G68_G69 file holds all G68 rows followed by all G69 rows.
                G68G69Writer.Write(FinalizeIRows(G68Rows) + FinalizeIRows(G69Rows));
            }

            log.Info("Starting to mark invoices as sent/processed");
            // Marking starts only after every write has returned, with one UpdatePrismeExportId
            // call per row. An invoice is therefore marked once for each row it produced.
            UpdateExportId(G68Rows);
            UpdateExportId(G69Rows);
            UpdateExportId(DebitorRows);
            log.Info("Done marking invoices");

            return true;
        }

        /// <summary>
        /// Builds one DebitorRow with the pre-incremented id from the ref parameter and an index
        /// one less than HashMatchCounter.Increment returns for this CPR. It then returns the
        /// incremented id.
        /// </summary>
        private int MakeExternalTransfers(HashMatchCounter debitorCounter, ref int maxExportDetailId, string cpr, int invoiceId)
        {
            var debitorRow = new Economy.Debitor.DebitorRow();
            debitorRow.FillByInvoiceId(invoiceId, ++maxExportDetailId, debitorCounter.Increment(cpr) - 1);
            DebitorRows.Add(debitorRow);
            return maxExportDetailId;
        }

        /// <summary>
        /// Builds a health-card debit/credit pair, then a tooth-card pair. Both rows of a pair
        /// share one refNr, and each row takes its own pre-incremented maxExportDetailId, so that
        /// id advances by four per call whether or not any pair is kept.
        /// </summary>
        private void MakeInternalTransfers(ref int maxExportDetailId, ref int refNr, int invoiceId, double toothCardAmount, double healthCardAmount, int elderCarePlan)
        {
            var toothDebitRow = new G69Row();
            var toothCreditRow = new G69Row();
            var healthDebitRow = new G69Row();
            var healthCreditRow = new G69Row();
            
            refNr++;

            // Example: with refNr at 100, the health pair gets 101 and the tooth pair 102. If the
            // health pair yields neither row, the tooth pair gets 101 instead.
            bool healthDebit = healthDebitRow.CreateByInvoiceId(invoiceId, refNr, ++maxExportDetailId, TransferType.InternalAccount, healthCardAmount, TransferAction.Debet, ConfigurationManager.AppSettings["HelbredskortFra"], "Andel fra Helbredskort - ÆT: " + elderCarePlan);
            // The credit account setting key ends with the elder care plan number; for example,
            // plan 2 reads HelbredskortTil2.
            bool healthCredit = healthCreditRow.CreateByInvoiceId(invoiceId, refNr, ++maxExportDetailId, TransferType.InternalAccount, healthCardAmount, TransferAction.Kredit, ConfigurationManager.AppSettings["HelbredskortTil" + elderCarePlan], "Andel fra Helbredskort - ÆT: " + elderCarePlan);
            if (healthDebit && healthCredit)
            {
                G69Rows.Add(healthDebitRow);
                G69Rows.Add(healthCreditRow);
            }
            else
            {
                // After the failed AND, this OR is true only when exactly one row of the pair was
                // created.
                if (healthDebit | healthCredit)
                {
                    throw new Exception("One or the Other INTERNAL1");
                }
                // Puts refNr back to its value before this pair, so the next increment reuses the
                // same number.
                refNr--;
            }
            refNr++;


            bool toothDebit = toothDebitRow.CreateByInvoiceId(invoiceId, refNr, ++maxExportDetailId, TransferType.InternalAccount, toothCardAmount, TransferAction.Debet, ConfigurationManager.AppSettings["TandkortFra"], "Andel fra Tandkort - ÆT: " + elderCarePlan);
            bool toothCredit = toothCreditRow.CreateByInvoiceId(invoiceId, refNr, ++maxExportDetailId, TransferType.InternalAccount, toothCardAmount, TransferAction.Kredit, ConfigurationManager.AppSettings["TandkortTil" + elderCarePlan], "Andel fra Tandkort - ÆT: " + elderCarePlan);
            if (toothDebit && toothCredit)
            {
                G69Rows.Add(toothDebitRow);
                G69Rows.Add(toothCreditRow);
                // The early return skips the refNr rollback below.
                return;
            }
            if (toothDebit | toothCredit)
            {
                throw new Exception("One or the Other INTERNAL2");
            }
            refNr--;

        }

        private static void UpdateExportId(IEnumerable<IRow> rowList)
        {
            foreach (var row in rowList)
            {
                // The row's type name without "Row" tags each update: G68Row gives "G68" and
                // DebitorRow gives "Debitor".
                DBHelper.UpdatePrismeExportId(row.InvoiceId, row.ReferenceNumber, row.TransactionId, row.GetType().Name.Replace("Row", ""));
            }
        }

        /// <summary>
        /// Wraps the debtor rows between a 00 header that names the MotherSystem setting and a 99
        /// trailer. Each row is its ToString plus a newline, and the trailer ends without a
        /// newline.
        /// </summary>
        private string FinalizeDebitor()
        {
            var builder = new StringBuilder();

            builder.Append("00$" + ConfigurationManager.AppSettings["MotherSystem"] + "$" + Environment.NewLine);

            foreach (Economy.Debitor.DebitorRow row in DebitorRows)
            {
                builder.Append(row + Environment.NewLine);
            }

            // The trailer count is twice the row count plus two, so three debtor rows give
            // "99$8$".
            builder.Append("99$" + ((DebitorRows.Count * 2) + 2) + "$");

            return builder.ToString();
        }

        /// <summary>
        /// Builds the same header, row lines and trailer as FinalizeDebitor from DebitorRows.
        /// </summary>
        private string FinalizeGE550010Q()
        {
            var builder = new StringBuilder();
            builder.Append("00$" + ConfigurationManager.AppSettings["MotherSystem"] + "$" + Environment.NewLine);
            foreach (Economy.Debitor.DebitorRow row in DebitorRows)
            {
                builder.Append(row + Environment.NewLine);
            }
            builder.Append("99$" + ((DebitorRows.Count * 2) + 2) + "$");

            return builder.ToString();
        }

        /// <summary>
        /// Appends each row's ToString followed by a newline. An empty sequence yields an empty
        /// string, so two results can be concatenated without a separator.
        /// </summary>
        private static string FinalizeIRows(IEnumerable<IRow> rows)
        {
            var builder = new StringBuilder();
            foreach (var row in rows)
            {
                builder.Append(row + Environment.NewLine);
            }
            return builder.ToString();
        }
    }


}
