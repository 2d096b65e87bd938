/*
 * Builds one G69 posting record for an invoice as a fixed-width line. CreateByInvoiceId reads the
 * invoice row, returns false for a zero amount, and appends PrismeField entries with a zero-based
 * position, a length and a padding rule. It logs each field under a name from PrismeFieldsMapping.
 * ToString starts from a line of spaces, zero-pads each field and writes it over the spaces at its
 * position. The constructor creates Fields and the name table, so it must run first.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Reflection;
using log4net;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Base;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.Prisme
{
    public class G69Row : IRow
    {
        private List<PrismeField> fields;
        public List<PrismeField> Fields
        {
            get { return fields; }
            set { fields = value; }
        }

        /// <summary>
        /// Set on the first CreateByInvoiceId call and never reset; it only controls a one-time
        /// debug log per instance.
        /// </summary>
        private bool started;
        /// <summary>
        /// Keys are positions held as strings; the logging loop looks names up under Position + 1.
        /// </summary>
        private readonly Hashtable PrismeFieldsMapping;
        private int invoiceId;
        private int referenceNumber;
        private int transactionId;

        public G69Row()
        {
            Fields = new List<PrismeField>();

            PrismeFieldsMapping = new Hashtable();
            PrismeFieldsMapping.Add("1", "Individtype");
            PrismeFieldsMapping.Add("3", "Administrativ organisation");
            PrismeFieldsMapping.Add("7", "Organisationstype");
            PrismeFieldsMapping.Add("9", "Posteringstype");
            PrismeFieldsMapping.Add("22", "Posteringsafstemningsenhed");
            PrismeFieldsMapping.Add("27", "Posteringsregistreringssted");
            PrismeFieldsMapping.Add("32", "Ekspeditionsnummer");
            PrismeFieldsMapping.Add("39", "Posteringsdato");
            PrismeFieldsMapping.Add("47", "Registreringskontonummer");
            PrismeFieldsMapping.Add("57", "Posteringsbeløb");
            PrismeFieldsMapping.Add("70", "Debet-/kreditmarkering");
            PrismeFieldsMapping.Add("93", "Referencenummer til Kreditpost");
            PrismeFieldsMapping.Add("137", "Ydelsesmodtager nr.kode");
            PrismeFieldsMapping.Add("139", "Ydelsesmodtager nr.");
        }


        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        public int InvoiceId
        {
            get { return invoiceId;  }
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
        /// Create a transaction according to the G69 spec from a given invoiceId
        /// </summary>
        /// <param name="_invoiceId">The invoice we wish to report to Økonomi</param>
        /// <param name="_refNr">Reference nr. used in Posteringshenvisningsnr. </param>
        /// <param name="_transactionId">The actual transaction number used in Journalpost</param>
        /// <param name="_type">Transfer type (Nemkonto or interal kontonr.)</param>
        /// <param name="_amount">The amount of the transaction</param>
        /// <param name="_account">The Nemkonto number id or Prisme kontonummer</param>
        /// <param name="_transferText">Text used for transaction</param>
        public bool CreateByInvoiceId(int _invoiceId, int _refNr, int _transactionId, TransferType _type, double _amount,  TransferAction action, string _account, string _transferText)
        {
            // A zero amount returns false before the id properties or Fields change.
            if (_amount == 0) return false;

            invoiceId = _invoiceId;
            referenceNumber = _refNr;
            transactionId = _transactionId;

            //Write the header line before the first data portion
            if (!started)
            {
                log.Debug("------ G69 TRANSAKTION ------ ");
                started = true;
            }

            // No matching invoice row makes Rows[0] throw IndexOutOfRangeException. The patientId
            // and lastUpdatedDate columns must also parse.
            DataRow invoice = DataManager.Execute("SELECT * FROM PRIDANIAInvoice WHERE invoiceId = " + _invoiceId, "PrireRel").Rows[0];

            Fields.Add(new PrismeField("69", 1, 2));
            Fields.Add(new PrismeField("0151", 3, 4));
            Fields.Add(new PrismeField("01", 7, 2));
            Fields.Add(new PrismeField("001", 9, 3));
            
            Fields.Add(new PrismeField("00000", 22, 5));
            Fields.Add(new PrismeField("00475", 27, 5));

            // The transaction id is padded to seven digits; a longer id throws once ToString pads
            // or checks it.
            Fields.Add(new PrismeField(_transactionId.ToString("0000000"), 32, 7));
            // The posting date comes from the invoice's lastUpdatedDate, while the reference
            // number below uses today's date.
            DateTime dt = DateTime.Parse(invoice["lastUpdatedDate"].ToString());
            Fields.Add(new PrismeField(dt.ToString("yyyyMMdd"), 39, 8));
            int kreditmarkering = 1;
            string debitKredit = "D";
            // Kredit flips the sign used for InternalAccount amounts and sets the marker at
            // position 70 to K. Any other action keeps 1 and D.
            if (action == TransferAction.Kredit)
            {
                kreditmarkering = -1;
                debitKredit = "K";
            }


            switch (_type)
            {
                case TransferType.InternalAccount:
                	// The absolute amount in hundredths, times the sign, gives 12 characters. For
                	// example, 12.5 as Kredit becomes -00000001250, and as debit 000000001250.
                	Fields.Add(new PrismeField(((Math.Abs(_amount * 100) * kreditmarkering)).ToString("000000000000;-00000000000"), 57, 12, ZeroPadding.Left));
                	Fields.Add(new PrismeField(_account, 47, 10, ZeroPadding.Left));
                    break;
            	case TransferType.NemKonto:
            		// For NemKonto the amount is always the negated input, whatever the action.
            		// It is formatted as 12 characters with the sign first, as for InternalAccount.
            		Fields.Add(new PrismeField((_amount* 100 * -1).ToString("000000000000;-00000000000"), 57, 12, ZeroPadding.Left));
                	Fields.Add(new PrismeField(_account, 47, 10, ZeroPadding.Left));
            		break;
            }
            
            Fields.Add(new PrismeField("02", 137, 2));
            Fields.Add(new PrismeField(DBHelper.GetCPRFromPatientId(int.Parse(invoice["patientId"].ToString())), 139, 14, ZeroPadding.Left));         
            
            string refNr = DateTime.Now.ToString("yyyyMMdd") + "00490" + _refNr.ToString("0000000");
            Fields.Add(new PrismeField(refNr, 93, 20));
            Fields.Add(new PrismeField(debitKredit, 70, 1));
            
            // Fields are logged in insertion order, not by position. A name that is missing for
            // Position + 1 is logged as unknown.
            foreach (PrismeField f in Fields)
            {
                int rad = f.Position+1;
                string feltnavn = (string)PrismeFieldsMapping[rad.ToString()];
                if (!string.IsNullOrEmpty(feltnavn))
                {
                    log.Debug( feltnavn+": "+f.Value);
                }
                else
                {
                    log.Debug("Field "+rad+" unknown : "+feltnavn);
                }
            }
            return true;
        }


        public override string ToString()
        {
            // Fields overwrite this blank line by position, so it must reach the end of the
            // farthest field, position 139 plus length 14. Gaps between fields stay as spaces.
            string str = "                                                                                                                                                                                                                                      ";

            foreach (PrismeField f in Fields)
            {
                string val = f.Value;
                // Every field must end up exactly its length. A longer value makes ZeroPad throw,
                // and an unpadded value of the wrong length fails the check below.
                val = ZeroPad(val, f.Length, f.ZeroPaddingType);

                if (val.Length != f.Length)
                {
                    throw new ArgumentException("Position: " + (f.Position+1) + " Value length does not equal field required length: Length is " + f.Value.Length + " but should have been " + f.Length);
                }

                // Remove followed by Insert keeps the line length fixed. When fields share a
                // position, for example after a second CreateByInvoiceId call, the later value
                // stays in place.
                str = str.Remove(f.Position, val.Length);
                str = str.Insert(f.Position, val);
            }

            return str;
        }

        /// <summary>
        /// Right puts the value first and fills the rest with zeros, so AB in 4 becomes AB00. Left
        /// fills from the front, so 123 in 6 becomes 000123. Any other type returns the value
        /// unchanged.
        /// </summary>
        private static string ZeroPad(string value, int length, ZeroPadding type)
        {
            string zeroes = new string('0', length);

            if (type == ZeroPadding.Right)
            {
                zeroes = zeroes.Remove(0, value.Length);
                zeroes = zeroes.Insert(0, value);
                return zeroes;
            }
            if (type == ZeroPadding.Left)
            {
                // A value longer than length makes position negative, so Remove throws
                // ArgumentOutOfRangeException; Right fails the same way in its own Remove.
                int position = length - value.Length;
                zeroes = zeroes.Remove(position, value.Length);
                zeroes = zeroes.Insert(position, value);
                return zeroes;
            }

            return value;

        }
    }
}
