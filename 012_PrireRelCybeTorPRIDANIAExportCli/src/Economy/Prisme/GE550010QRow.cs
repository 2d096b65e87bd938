using System;
using System.Configuration;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using System.Text;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Base;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.Prisme
{
    /// <summary>
    /// One fixed-width GE550010Q transaction record ("02") for an amount a patient owes; the
    /// batch header the task writes is the "01" record of the same data provider and user.
    /// </summary>
    public class GE550010QRow : IRow
    {
        private static int rowCount = 1;

        private int invoiceId;
        private int transactionId;
        private int referenceNumber;
        private int rowNumber;
        private string key;
        private string cpr;
        private string invoiceNumber;
        private double total;

        /// <summary>
        /// The data provider's identifier, from the setting of that name.
        /// </summary>
        public static string DataProviderIdentifier
        {
            get { return ConfigurationManager.AppSettings["DataProviderIdentifier"]; }
        }

        /// <summary>
        /// The user number the data provider sends under, from the setting of that name.
        /// </summary>
        public static string UserNumber
        {
            get { return ConfigurationManager.AppSettings["UserNumber"]; }
        }

        /// <summary>
        /// The number the next record gets; records are numbered from 1 through the process.
        /// </summary>
        public static int RowCount
        {
            get { return rowCount; }
        }

        public int InvoiceId
        {
            get { return invoiceId; }
        }

        public int TransactionId
        {
            get { return transactionId; }
        }

        public int ReferenceNumber
        {
            get { return referenceNumber; }
        }

        /// <summary>
        /// The amount owed, the invoice's total.
        /// </summary>
        public double Total
        {
            get { return total; }
        }

        /// <summary>
        /// Reads the invoice and its patient's CPR and takes the next record number. Rows[0]
        /// throws if either is missing.
        /// </summary>
        public void FillByInvoiceId(int _invoiceId, int _transactionId, int _referenceNumber, string _key)
        {
            invoiceId = _invoiceId;
            transactionId = _transactionId;
            referenceNumber = _referenceNumber;
            key = _key;

            SqlDataAdapter adapter = new SqlDataAdapter("SELECT PRIDANIAInvoice.invoiceNumber, PRIDANIAInvoice.total, Patient.cpr "
                                                        + "FROM PRIDANIAInvoice INNER JOIN Patient ON PRIDANIAInvoice.patientId = Patient.patientId "
                                                        + "WHERE PRIDANIAInvoice.invoiceId = @invoiceId", DataManager.ActiveConnection("PrireRel"));
            adapter.SelectCommand.Parameters.AddWithValue("@invoiceId", _invoiceId);
            DataTable table = new DataTable();
            adapter.Fill(table);
            DataRow row = table.Rows[0];

            invoiceNumber = row["invoiceNumber"].ToString();
            total = double.Parse(row["total"].ToString());
            cpr = row["cpr"].ToString();
            rowNumber = rowCount++;
        }

        /// <summary>
        /// Fixed width: provider, "02", record number (5), batch key, CPR (10), invoice number
        /// (10), claim number (2), transaction (7), then the amount in øre (13) and its sign.
        /// </summary>
        public override string ToString()
        {
            var builder = new StringBuilder();
            builder.Append(DataProviderIdentifier);
            builder.Append("02");
            builder.Append(rowNumber.ToString("D5"));
            builder.Append(key);
            builder.Append(cpr.PadLeft(10, '0'));
            builder.Append(invoiceNumber.PadLeft(10, '0'));
            builder.Append(referenceNumber.ToString("D2"));
            builder.Append(transactionId.ToString("D7"));
            builder.Append(Math.Round(Math.Abs(total) * 100).ToString("0", CultureInfo.InvariantCulture).PadLeft(13, '0'));
            builder.Append(total < 0 ? "-" : "+");
            return builder.ToString();
        }
    }
}
