using System;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Base;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.Debitor
{
    /// <summary>
    /// One claim on a patient for the debtor file: a debtor line ("01") and a claim line ("02"),
    /// '$'-separated like the file's "00" and "99" lines, which is why the "99" count adds two
    /// per row.
    /// </summary>
    public class DebitorRow : IRow
    {
        private int invoiceId;
        private int transactionId;
        private int referenceNumber;
        private string cpr;
        private string name;
        private string streetAddress;
        private string zip;
        private string city;
        private string invoiceNumber;
        private double total;
        private DateTime invoiceDate;

        public int InvoiceId
        {
            get { return invoiceId; }
        }

        public int TransactionId
        {
            get { return transactionId; }
        }

        /// <summary>
        /// The claim's number among this patient's claims in the file, from 0.
        /// </summary>
        public int ReferenceNumber
        {
            get { return referenceNumber; }
        }

        /// <summary>
        /// Reads the invoice and its patient. Rows[0] throws if either is missing.
        /// </summary>
        public void FillByInvoiceId(int _invoiceId, int _transactionId, int _referenceNumber)
        {
            invoiceId = _invoiceId;
            transactionId = _transactionId;
            referenceNumber = _referenceNumber;

            SqlDataAdapter adapter = new SqlDataAdapter("SELECT PRIDANIAInvoice.invoiceNumber, PRIDANIAInvoice.total, PRIDANIAInvoice.lastUpdatedDate, "
                                                        + "Patient.cpr, Patient.firstName, Patient.lastName, Patient.streetAddress, Patient.zip, Patient.city "
                                                        + "FROM PRIDANIAInvoice INNER JOIN Patient ON PRIDANIAInvoice.patientId = Patient.patientId "
                                                        + "WHERE PRIDANIAInvoice.invoiceId = @invoiceId", DataManager.ActiveConnection("PrireRel"));
            adapter.SelectCommand.Parameters.AddWithValue("@invoiceId", _invoiceId);
            DataTable table = new DataTable();
            adapter.Fill(table);
            DataRow row = table.Rows[0];

            invoiceNumber = row["invoiceNumber"].ToString();
            total = double.Parse(row["total"].ToString());
            invoiceDate = (DateTime)row["lastUpdatedDate"];
            cpr = row["cpr"].ToString();
            name = (row["firstName"] + " " + row["lastName"]).Trim();
            streetAddress = row["streetAddress"].ToString();
            zip = row["zip"].ToString();
            city = row["city"].ToString();
        }

        public override string ToString()
        {
            return "01$" + cpr + "$" + name + "$" + streetAddress + "$" + zip + "$" + city + "$" + Environment.NewLine
                   + "02$" + cpr + "$" + invoiceNumber + "$" + referenceNumber + "$" + transactionId + "$"
                   + total.ToString("0.00", CultureInfo.InvariantCulture) + "$" + invoiceDate.ToString("yyyyMMdd") + "$";
        }
    }
}
