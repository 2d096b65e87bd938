/*
 * Builds one G68 transaction record for an invoice and serializes it. CreateByInvoiceId reads the
 * invoice row, returns false for a zero total, and otherwise appends PrismeField entries of value,
 * position and length to Fields. It logs each field under a name from G68NamesMapping. ToString
 * writes position 0 fields as they are, and every other field as &, its two-digit position and its
 * value. The constructor creates Fields and fills the name table, so it must run first.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Reflection;
using System.Text;
using log4net;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Base;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.Prisme
{
    public class G68Row : IRow
    {
        private int invoiceId;
        private int transactionId;
        private int referenceNumber;
        private List<PrismeField> fields;
        public List<PrismeField> Fields
        {
            get { return fields; }
            set { fields = value; }
        }

        /// <summary>
        /// Fields is never cleared, so a second call on the same row appends a second full set of
        /// fields.
        /// </summary>
        public bool CreateByInvoiceId(int _invoiceId, int _refNr, int _transactionId, TransferType _type, double _amount, string _amountPrefix, string _account, string _transferText)
        {
            invoiceId = _invoiceId;
            referenceNumber = _refNr;
            transactionId = _transactionId;
            // Rows[0] throws IndexOutOfRangeException when no invoice has this id, and the
            // int.Parse and double.Parse calls below throw on unparsable column values.
            DataRow invoice = DataManager.Execute("SELECT * FROM PRIDANIAInvoice WHERE invoiceId = " + _invoiceId, "PrireRel").Rows[0];
            int elderCarePlan = int.Parse(invoice["elderCarePlan"].ToString());
            double totalAmount = double.Parse(invoice["total"].ToString());
            double pt2_amount = double.Parse(invoice["grantFromTCard"].ToString());
            double centralkontoTilskudAlderdomshjemUdenTCard = double.Parse(invoice["bkGrantWithoutTCard"].ToString());
            double centralkontoTilskudAlderdomshjemMedTCard = double.Parse(invoice["bkGrantWithTCard"].ToString());

            // The id properties are already set when a zero total returns false, but no fields are
            // added.
            if (totalAmount == 0) return false;

            // The position 0 fields are joined without separators into a 23-character header
            // (8+3+5+4+2+1). A transaction id over five digits, such as 123456, fails the length
            // check in ToString.
            Fields.Add(new PrismeField("LORVAFEN", 0, 8));
            Fields.Add(new PrismeField("G68", 0, 3));
            Fields.Add(new PrismeField(_transactionId.ToString("00000"), 0, 5));
            Fields.Add(new PrismeField("0151", 0, 4));
            Fields.Add(new PrismeField("10", 0, 2));
            Fields.Add(new PrismeField("1", 0, 1));
            Fields.Add(new PrismeField("0151", 3, 4));
            Fields.Add(new PrismeField("00", 4, 2));
            
            //Data
            if (_type == TransferType.NemKonto)
            {
            	Fields.Add(new PrismeField("02", 11, 2));
                // The amount here is the invoice total, not _amount. Its absolute value in
                // hundredths is written as 11 digits, so 123.45 becomes 00000012345, followed by a
                // separate - field at position 10.
                Fields.Add(new PrismeField((Math.Abs(totalAmount) * 100).ToString("00000000000;-0000000000"), 8, 12));
                Fields.Add(new PrismeField("-", 10, 1));
                Fields.Add(new PrismeField(DBHelper.GetCPRFromPatientId(int.Parse(invoice["patientId"].ToString())), 12, 10));
            }

            Fields.Add(new PrismeField(DateTime.Now.ToString("yyyyMMdd"), 13, 8));
            // The reference is today's date, the literal 00490 and the reference number padded to
            // seven digits, which makes 8+5+7 = 20 characters.
            string refNr = DateTime.Now.ToString("yyyyMMdd") + "00490" + _refNr.ToString("0000000");
            Fields.Add(new PrismeField(refNr, 17, 20));
            Fields.Add(new PrismeField(DateTime.Now.ToString("yyyyMMdd"), 19, 8));
            Fields.Add(new PrismeField("Transaktion fra PRIDANIA Økonomi (LORVAFEN)                                               ", 41, 81));
            // Only these two types add a text field at 42 or 43.
            switch (_type) {
            	case TransferType.InternalAccount:
            		Fields.Add(new PrismeField(_transferText, 42, 81));
            		break;
            	case TransferType.NemKonto:
            		Fields.Add(new PrismeField("Udbetaling af tilgodehavende fra Pelnenia Kommunale Tandpleje til: " + DBHelper.GetCPRFromPatientId(int.Parse(invoice["patientId"].ToString())), 43, 81));
            		break;
            }            
            // For NemKonto, position 43 already holds the payout text, so this line uses 44.
            Fields.Add(new PrismeField("Reference nr. " + invoice["invoiceNumber"].ToString(), _type == TransferType.NemKonto ? 44 : 43, 81));
            
        	log.Debug("#####G68 Output " + _type + "###### Invoice: " + invoice["invoiceNumber"].ToString());
            // Positions that are missing from G68NamesMapping, such as 4, 13, 17 and 19, are
            // logged with an empty label.
            foreach (PrismeField f in Fields)
            {
               log.Debug(this.G68NamesMapping[f.Position]+": "+f.Value);
            }
            return true;

        }

        private readonly Hashtable G68NamesMapping = new Hashtable();

        public G68Row()
        {
            Fields = new List<PrismeField>();
            G68NamesMapping.Add(0, "Startheader");
            G68NamesMapping.Add(2, "Organisationsenhed");
            G68NamesMapping.Add(3, "Organisationstype");
            G68NamesMapping.Add(8, "Beløb");
            G68NamesMapping.Add(9, "Fortegnsmarkering");
            G68NamesMapping.Add(10, "Identkode");
            G68NamesMapping.Add(11, "Udbetalingsberettiget");
            G68NamesMapping.Add(12, "Udbetalingsdato");
            G68NamesMapping.Add(16, "Posteringshenvisningsnr");
            G68NamesMapping.Add(18, "Fakturadato");
            G68NamesMapping.Add(40, "Betalingstekst");
            G68NamesMapping.Add(41, "Betalingstekst");
            G68NamesMapping.Add(42, "Betalingstekst");
            G68NamesMapping.Add(43, "Betalingstekst");
            G68NamesMapping.Add(44, "Betalingstekst");
        }

       
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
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
            get { return referenceNumber;  }
        }


        public override string ToString()
        {
            StringBuilder sb = new StringBuilder();
            foreach (PrismeField f in Fields)
            {
                // Shorter values pass through unpadded. Only values longer than their field and at
                // a position below 40 throw, so the payment texts at 41 to 44 may exceed 81
                // characters.
                if (f.Length < f.Value.Length && f.Position < 40) throw new ArgumentException("Position: "+f.Position+" Value length does not equal field required length: Length is "+f.Value.Length+" but should have been "+f.Length);
                // For example, a field with value 02 at position 11 is written as &1102.
                if (f.Position > 0) sb.Append("&" + f.Position.ToString("00") + f.Value);
                else sb.Append(f.Value);
            }

            return sb.ToString();
        }

      
    }
}
