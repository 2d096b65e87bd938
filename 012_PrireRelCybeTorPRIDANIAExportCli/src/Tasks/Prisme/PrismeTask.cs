/*
 * Exports settled invoices as accounting rows and also emits a GE550010Q record for every debtor
 * row. Run selects status-300 invoices past the retention period and builds rows for each invoice
 * by the sign of its total. It then writes the debtor file, the GE550010Q file and the G68_G69
 * file in that order, and finally records export ids for the G68, G69 and debtor rows. One key is
 * built before the loop and stamped into every GE550010Q row and into that file's summary line.
 * The export detail id and reference number counters are seeded from DBHelper and advanced through
 * ref parameters.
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
using PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.Debitor;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.ObjectWriters;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.Prisme;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Tasks.Prisme
{
    internal class PrismeTask : IRunnableTask
    {
        /// <summary>
        /// The task name defaults to "PrismeTask".
        /// </summary>
        public string Taskname { get => taskname; set => taskname = value; }
        
        private string taskname = "PrismeTask";
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// These lists are filled in Run's loop. GE550010QRows gets one entry per DebitorRow; it is
        /// written to its own file but is not passed to UpdateExportId.
        /// </summary>
        private readonly List<IRow> G68Rows = new List<IRow>();
        private readonly List<IRow> G69Rows = new List<IRow>();
        private readonly List<IRow> DebitorRows = new List<IRow>();
        private readonly List<IRow> GE550010QRows = new List<IRow>();

        public bool Run()
        {
            string retention = ConfigurationManager.AppSettings["Retention"];
            double retentionDays;
            // An absent or non-numeric Retention setting leaves retentionDays at 0. Invariant
            // formatting keeps a decimal point inside the SQL text.
            double.TryParse(retention, NumberStyles.Float, CultureInfo.InvariantCulture, out retentionDays);
            // Selects status-300 invoices with bit 0 of exportBatchId clear, last updated more
            // than retentionDays before GetDate().
            var invoices = DataManager.Execute("SELECT * FROM PRIDANIAInvoice WHERE invoiceStatus = 300 AND exportBatchId & 1 = 0 AND lastUpdatedDate < (GetDate() - " + retentionDays.ToString(CultureInfo.InvariantCulture) + ")", "PrireRel");

            if (invoices.Rows.Count < 1)
            {
                log.Info("Found 0 invoices waiting to be processed, exiting task!");
                // Returns false only when the selection is empty.
                return false;
            }

            log.Info("Processing " + invoices.Rows.Count + " new invoices");

            var debitorCounter = new HashMatchCounter();

            string cpr;
            int invoiceId;
            double total, bkGrantTotal, grantFromTCard;
            int elderCarePlan;
            // Both counters continue from the values DBHelper returns; the rollbacks below undo
            // increments for pairs that were not built.
            int maxExportDetailId = DBHelper.GetMaxExportId();
            int refNr = DBHelper.GetMaxTransactionId();
            // Built once per run: the provider identifier, the user number, fifteen '0' characters
            // from padding an empty string, and the start time as twelve digits down to the
            // minute.
            string key = GE550010QRow.DataProviderIdentifier + GE550010QRow.UserNumber + "".PadLeft(15, '0') + DateTime.Now.ToString("yyyyMMddHHmm");
            foreach (DataRow row in invoices.Rows)
            {
                cpr = DBHelper.GetCPRFromPatientId(int.Parse(row["patientId"].ToString()));

                // An invoice that fails the CPR check produces no rows of any kind.
                if (!PrismeTaskHelper.IsValidCPR(cpr))
                {
                    log.Warn("Skipping row: invalid CPR " + cpr + " invoice nr." + row["invoiceId"]);
                    continue;                    
                }

                invoiceId = int.Parse(row["invoiceId"].ToString());

                total = double.Parse(row["total"].ToString());
                // The two BK grant columns form the tooth-card amount, and grantFromTCard becomes
                // the health-card amount.
                bkGrantTotal = double.Parse(row["bkGrantWithoutTCard"].ToString()) + double.Parse(row["bkGrantWithTCard"].ToString());
                grantFromTCard = double.Parse(row["grantFromTCard"].ToString());
                elderCarePlan = int.Parse(row["elderCarePlan"].ToString());

                // A positive total adds a debtor row and its GE550010Q twin, zero gives internal
                // transfers only, and a negative total gives a G68/G69 payout pair.
                if (total > 0)
                {
                    MakeInternalTransfers(ref refNr, ref maxExportDetailId, invoiceId, bkGrantTotal, grantFromTCard, elderCarePlan);
                    MakeExternalTransfers(debitorCounter, ref refNr, cpr, invoiceId, key);
                }
                else if (total == 0)
                {
                    MakeInternalTransfers(ref refNr, ref maxExportDetailId, invoiceId, bkGrantTotal, grantFromTCard, elderCarePlan);
                    
                }
                else if (total < 0)
                {
                    var G68Row = new G68Row();
                    var G69Row = new G69Row();

                    // Both rows receive this same incremented detail id, and each takes the next
                    // refNr.
                    maxExportDetailId++;
                    bool G68 = G69Row.CreateByInvoiceId(invoiceId, maxExportDetailId, ++refNr, TransferType.NemKonto, total, TransferAction.Debet, ConfigurationManager.AppSettings["UdbetalingFra"], "CPR: " + DBHelper.GetCPRFromPatientId(int.Parse(row["patientId"].ToString())));
                    bool G69 = G68Row.CreateByInvoiceId(invoiceId, maxExportDetailId, ++refNr, TransferType.NemKonto, total, "+", "CPR", "Udbetaling af tilgodehavende fra Eksempelby Tandklinik");

                    if (G68 && G69)
                    {
                        G68Rows.Add(G68Row);
                        G69Rows.Add(G69Row);
                        continue;
                    }
                    // Here the pair did not both succeed, so this OR is true when exactly one did.
                    // The throw ends Run before any file is written.
                    if (G68 | G69)
                    {
                        throw new Exception("One or the Other");
                    }
                    // Gives back the detail id when neither row was created.
                    maxExportDetailId--;

                }
                else
                {
                    // Only a NaN total fails all three comparisons above.
                    log.Warn("Skipping row: Payment = 0,00kr invoice nr." + row["invoiceId"]);
                }
            }

            // A positive invoice whose card pairs both succeed yields six rows: four G69 rows, one
            // debtor row and one GE550010Q row.
            int count = G68Rows.Count + G69Rows.Count + DebitorRows.Count + GE550010QRows.Count;

            if (count == 0)
            {
                log.Info("No invoices found applicable for processing");
                // Returns true with nothing written or marked.
                return true;
            }

            log.Info("Generated " + count + " economy transactions");

            if (DebitorRows.Count > 0)
            {
                var debitorWriter = new DebitorWriter();
                debitorWriter.Write(FinalizeDebitor());
            }
            if (GE550010QRows.Count > 0)
            {
                var geWriter = new GE550010QWriter();
                // The same key that went into every GE550010Q row is passed on for the file's
                // summary line.
                geWriter.Write(FinalizeGE550010Q(key));
            }
            
            if (G68Rows.Count > 0 || G69Rows.Count > 0)
            {
                var G68G69Writer = new G68G69Writer("G68_G69");
                // G68 rows come first, then G69 rows, in one file.
                G68G69Writer.Write(FinalizeIRows(G68Rows) + FinalizeIRows(G69Rows));
            }

            log.Info("Starting to mark invoices as sent/processed");
            // Runs only after every writer has returned, with one UpdatePrismeExportId call per
            // listed row.
            UpdateExportId(G68Rows);
            UpdateExportId(G69Rows);
            UpdateExportId(DebitorRows);
            log.Info("Done marking invoices");

            return true;
        }

        /// <summary>
        /// Increment is called once per invoice, so the debtor row and its GE twin share the same
        /// per-CPR index. The first invoice of a CPR gives 0 for both rows.
        /// </summary>
        private int MakeExternalTransfers(HashMatchCounter debitorCounter, ref int maxExportDetailId, string cpr, int invoiceId, string key)
        {
            var debitorRow = new Economy.Debitor.DebitorRow();
            var cprIndex = debitorCounter.Increment(cpr) - 1;
            debitorRow.FillByInvoiceId(invoiceId, ++maxExportDetailId, cprIndex);
            DebitorRows.Add(debitorRow);

            var geDebitorRow = new GE550010QRow();
            // The GE row reuses the detail id the debtor row just took instead of taking a new
            // one, and it carries the run-wide key.
            geDebitorRow.FillByInvoiceId(invoiceId, maxExportDetailId, cprIndex, key);
            GE550010QRows.Add(geDebitorRow);

            return maxExportDetailId;
        }

        /// <summary>
        /// Builds a health-card pair, then a tooth-card pair. Each pair shares one refNr, and each
        /// row takes its own pre-incremented maxExportDetailId, which is never rolled back here.
        /// </summary>
        private void MakeInternalTransfers(ref int maxExportDetailId, ref int refNr, int invoiceId, double toothCardAmount, double healthCardAmount, int elderCarePlan)
        {
            var toothDebitRow = new G69Row();
            var toothCreditRow = new G69Row();
            var healthDebitRow = new G69Row();
            var healthCreditRow = new G69Row();
            
            refNr++;

            // Example: with refNr at 100, the pairs get 101 and 102. If the health pair yields
            // neither row, refNr drops back and the tooth pair gets 101.
            bool healthDebit = healthDebitRow.CreateByInvoiceId(invoiceId, refNr, ++maxExportDetailId, TransferType.InternalAccount, healthCardAmount, TransferAction.Debet, ConfigurationManager.AppSettings["HelbredskortFra"], "Andel fra Helbredskort - ÆT: " + elderCarePlan);
            // The credit setting key appends the elder care plan, so plan 3 reads
            // HelbredskortTil3.
            bool healthCredit = healthCreditRow.CreateByInvoiceId(invoiceId, refNr, ++maxExportDetailId, TransferType.InternalAccount, healthCardAmount, TransferAction.Kredit, ConfigurationManager.AppSettings["HelbredskortTil" + elderCarePlan], "Andel fra Helbredskort - ÆT: " + elderCarePlan);
            if (healthDebit && healthCredit)
            {
                G69Rows.Add(healthDebitRow);
                G69Rows.Add(healthCreditRow);
            }
            else
            {
                // After the failed AND, this is true only when exactly one row of the health pair
                // was created.
                if (healthDebit | healthCredit)
                {
                    throw new Exception("One or the Other INTERNAL1");
                }
                refNr--;
            }
            refNr++;


            bool toothDebit = toothDebitRow.CreateByInvoiceId(invoiceId, refNr, ++maxExportDetailId, TransferType.InternalAccount, toothCardAmount, TransferAction.Debet, ConfigurationManager.AppSettings["TandkortFra"], "Andel fra Tandkort - ÆT: " + elderCarePlan);
            bool toothCredit = toothCreditRow.CreateByInvoiceId(invoiceId, refNr, ++maxExportDetailId, TransferType.InternalAccount, toothCardAmount, TransferAction.Kredit, ConfigurationManager.AppSettings["TandkortTil" + elderCarePlan], "Andel fra Tandkort - ÆT: " + elderCarePlan);
            if (toothDebit && toothCredit)
            {
                G69Rows.Add(toothDebitRow);
                G69Rows.Add(toothCreditRow);
                // Skips the rollback when the tooth pair was kept.
                return;
            }
            if (toothDebit | toothCredit)
            {
                throw new Exception("One or the Other INTERNAL2");
            }
            // Neither tooth row was created, so the reserved refNr is released.
            refNr--;

        }

        private static void UpdateExportId(IEnumerable<IRow> rowList)
        {
            foreach (var row in rowList)
            {
                // The tag is the type name without "Row", so G69Row gives "G69".
                DBHelper.UpdatePrismeExportId(row.InvoiceId, row.ReferenceNumber, row.TransactionId, row.GetType().Name.Replace("Row", ""));
            }
        }

        /// <summary>
        /// Produces a 00 header naming MotherSystem, one line per debtor row, and a 99 trailer with
        /// no newline after it.
        /// </summary>
        private string FinalizeDebitor()
        {
            var builder = new StringBuilder();

            builder.Append("00$" + ConfigurationManager.AppSettings["MotherSystem"] + "$" + Environment.NewLine);

            foreach (Economy.Debitor.DebitorRow row in DebitorRows)
            {
                builder.Append(row + Environment.NewLine);
            }

            // The trailer count is 2n + 2, so four debtor rows give "99$10$".
            builder.Append("99$" + ((DebitorRows.Count * 2) + 2) + "$");

            return builder.ToString();
        }

        /// <summary>
        /// Lays out the GE550010Q file: a literal first line, a summary line, one line per row, and
        /// a SLUTD trailer with no final newline.
        /// </summary>
        private string FinalizeGE550010Q(string key)
        {
            var builder = new StringBuilder();

            // The first line is built only from literal pieces; 0 formatted as D4 is 0000, and as
            // D3 is 000.
            builder.Append("Z300");
            builder.Append(" ");
            builder.Append(0.ToString("D4"));
            builder.Append("6");
            builder.Append("      ");
            builder.Append(0.ToString("D3"));
            builder.Append("0");
            builder.Append("001");
            builder.Append("G");
            builder.Append("19");
            builder.Append(Environment.NewLine);
            // The summary line holds the provider id, 01, a timestamp, the user number, the run
            // key, 24, the row count and the signed total.
            builder.Append(GE550010QRow.DataProviderIdentifier);
            builder.Append("01");
            // The leading 0 in this format string is copied as a literal character. This time is
            // read at finalize time, so it can differ from the time inside key.
            builder.Append(DateTime.Now.ToString("0yyyyMMddHHmm"));
            builder.Append(GE550010QRow.UserNumber);
            builder.Append(key);
            builder.Append("24");
            var transactionMountCount = GE550010QRows.Count;
            // The count is zero-padded to nine digits, so three rows give 000000003.
            builder.Append(transactionMountCount.ToString().PadLeft(9, '0'));
            double transactionMountTotal = 0;
            foreach (GE550010QRow row in GE550010QRows)
            {
                // Totals are summed as doubles before the rounding below. For example, 100.00 and
                // -112.50 sum to -12.5, which prints as 0000000001250-.
                transactionMountTotal = transactionMountTotal + row.Total;
            }
            // The sum is rounded to öre and scaled to minor units: 123.45 becomes 12345, padded to
            // 13 digits with a trailing sign. A fractional or exponent-form double would break the
            // width.
            builder.Append(Math.Round(Math.Abs((decimal)transactionMountTotal) * 100).ToString("0", CultureInfo.InvariantCulture).PadLeft(13, '0') + (transactionMountTotal < 0 ? "-" : "+"));
            
            builder.Append(Environment.NewLine);

            foreach (GE550010QRow row in GE550010QRows)
            {
                // Rows appear in the order MakeExternalTransfers added them.
                builder.Append(row + Environment.NewLine);
            }
            // The trailer number is GE550010QRow.RowCount minus one, padded to five digits, so a
            // RowCount of 4 gives SLUTD00003.
            builder.Append("SLUTD" + (GE550010QRow.RowCount - 1).ToString("D5"));
            

            return builder.ToString();
        }

        /// <summary>
        /// Appends each row followed by a newline; an empty sequence gives an empty string.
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
