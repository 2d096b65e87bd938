/*
 * Static data-access helpers. They read patient and clinic details over the "PrireRel" connection
 * and record export progress in the PRIDANIAInvoiceExport and PRIDANIAInvoiceExportItem tables
 * over the "ElbeTo" connection. Every method fetches its connection from
 * DataManager.ActiveConnection by name on each call, and none of them closes or disposes it.
 * UpdatePrismeExportId and UpdateMedComExportId each set a separate bit in
 * PRIDANIAInvoice.exportBatchId, so one invoice can carry both marks. The GetMax methods report
 * the highest ID in each export table, or 0 when the table is empty.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using log4net;
using System.Reflection;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Base
{
	/// <summary>
	/// Static data-access helpers for the export. Column-name constants here must match the
	/// PRIDANIAInvoice, PRIDANIAInvoiceItem and export tables exactly, since rows are indexed by these
	/// strings.
	/// </summary>
	public static class DBHelper
	{
	    public const string INVOICETABLE = "PRIDANIAInvoice";
        public const string BKTINVOICE_INVOICEID = "invoiceId";
        public const string BKTINVOICE_COPIEDFROM = "copiedFrom";
        public const string BKTINVOICE_INVOICENUMBER = "invoiceNumber";
        public const string BKTINVOICE_PROPOSALNUMBER = "proposalNumber";
        public const string BKTINVOICE_INVOICESTATUS = "invoiceStatus";
        public const string BKTINVOICE_INVOICENUMLAB = "invoiceNumLab";
        public const string BKTINVOICE_CLINICID = "clinicId";
        public const string BKTINVOICE_PATIENTID = "patientId";
        public const string BKTINVOICE_ELDERCAREPLAN = "elderCarePlan";
        public const string BKTINVOICE_TREATMENTSTART = "treatmentStart";
        public const string BKTINVOICE_TREATMENTEND = "treatmentEnd";
        public const string BKTINVOICE_TREATMENTPROVIDERID = "treatmentProviderId";
        public const string BKTINVOICE_STATISTIC = "statistic";
        public const string BKTINVOICE_ECONOMYACCEPTED = "economyAccepted";
        public const string BKTINVOICE_ECONOMYACCEPTEDDATE = "economyAcceptedDate";
        public const string BKTINVOICE_PUBLICINSACCEPTED = "publicInsAccepted";
        public const string BKTINVOICE_PUBLICINSACCEPTEDDATE = "publicInsAcceptedDate";
        public const string BKTINVOICE_DANMARKACCEPTED = "danmarkAccepted";
        public const string BKTINVOICE_DANMARKACCEPTEDDATE = "danmarkAcceptedDate";
        public const string BKTINVOICE_CREATEDBY = "createdBy";
        public const string BKTINVOICE_CREATEDDATE = "createdDate";
        public const string BKTINVOICE_LASTUPDATEBY = "lastUpdateBy";
        public const string BKTINVOICE_LASTUPDATEDDATE = "lastUpdatedDate";
        public const string BKTINVOICE_COMMENT = "comment";
        public const string BKTINVOICE_HEALTHINSPERC = "healthInsPerc";
        public const string BKTINVOICE_DANMARKGRP = "danmarkGrp";
        public const string BKTINVOICE_CURRENTGRANTBALANCE = "currentGrantBalance";
        public const string BKTINVOICE_LASTYEARGRANTBALANCE = "lastYearGrantBalance";
        /// <summary>
        /// The value is spelled as it stands because it must equal the column name character for
        /// character; changing the spelling here breaks every row lookup that uses it.
        /// </summary>
        public const string BKTINVOICE_CONSIDERLASRYEATGRANT = "considerLasrYeatGrant";
        public const string BKTINVOICE_LASTRDU = "lastRDU";
        public const string BKTINVOICE_BALANCEBEFOREBILL = "balanceBeforeBill";
        public const string BKTINVOICE_CURRENTSHAREWITHINSSHARE = "currentShareWithInsShare";
        public const string BKTINVOICE_CURRENTSHAREWITHOUTINSSHARE = "currentShareWithoutInsShare";
        public const string BKTINVOICE_BKGRANTWITHTCARD = "bkGrantWithTCard";
        public const string BKTINVOICE_BKGRANTWITHOUTTCARD = "bkGrantWithoutTCard";
        public const string BKTINVOICE_GRANTFROMTCARD = "grantFromTCard";
        public const string BKTINVOICE_TOTAL = "total";	
        public const string BKTINVOICE_EXPECTEDDANMARKSUBSIDY = "expectedDanmarkSubsidy";
        public const string BKTINVOICE_ACTUALPAYMENT = "actualPayment";
        public const string BKTINVOICE_CURRENTBALANCE = "currentBalance";
        public const string BKTINVOICE_RATE = "rate";
        /// <summary>
        /// exportBatchId is treated as a bit field. UpdatePrismeExportId ORs in 1 and
        /// UpdateMedComExportId ORs in 2, so a value of 3 means both exports were recorded and 2
        /// means only the second.
        /// </summary>
        public const string BKTINVOICE_EXPORTBATCHID = "exportBatchId";   
        
        public const string INVOICE_STATUS_SENDING = "300";
        
        public const string BKTINVOICEITEM_ITEMID = "itemId";
        /// <summary>
        /// Both this constant and BKTINVOICE_INVOICEID are "invoiceId", so either one indexes the
        /// same column on a row that has it.
        /// </summary>
        public const string BKTINVOICEITEM_INVOICEID = "invoiceId";
        public const string BKTINVOICEITEM_PRODUCTID = "productId";
        /// <summary>
        /// This has the same value as BKTINVOICEITEM_PRODUCTID, so both constants address the same
        /// "productId" column name.
        /// </summary>
        public const string BKTPRODUCTITEM_PRODUCTID = "productId";
        public const string BKTINVOICEITEM_AMOUNT = "amount";
        public const string BKTINVOICEITEM_DESCRIPTION = "description";
        public const string BKTINVOICEITEM_TOOTHLOCATION = "toothLocation";
        public const string BKTINVOICEITEM_CALCGRANTFROMTCARD = "calcGrantFromTCard";
        public const string BKTINVOICEITEM_LABEXPENSE = "labExpense";
        public const string BKTINVOICEITEM_PATIENTSHAREWPUBINS = "patientShareWPubIns";
        public const string BKTINVOICEITEM_PATIENTSHAREWOPUBINS = "patientShareWOPubIns";
        public const string BKTINVOICEITEM_PUBLICINSSHARE = "publicInsShare";
        public const string BKTINVOICEITEM_DANMARKSHARE = "danmarkShare";
        public const string BKTINVOICEITEM_GRANTWOTCARD = "grantWOTcard";
        public const string BKTINVOICEITEM_GRANTWTCARD = "grantWTCard";
        public const string BKTINVOICEITEM_MAXGRANTFROMTCARD = "maxGrantFromTCard";
        public const string BKTINVOICEITEM_MAXGRANTFROMDANMARK = "maxGrantFromDanmark";
        public const string BKTINVOICEITEM_PATIENTSHAREMULPERCDANMARKSCHEME1 = "patientShareMulPercDanmarkScheme1";
        public const string BKTINVOICEITEM_PATIENTSHAREMULPERCDANMARKSCHEME2 = "patientShareMulPercDanmarkScheme2";
		
		/// <summary>
		/// It is static readonly rather than const because a DateTime cannot be a compile-time
		/// constant.
		/// </summary>
		public static readonly DateTime BATCHSTARTDATE = new DateTime(2007, 11, 12);
	    /// <summary>
	    /// Returns the Patient row's cpr value as text. A NULL cpr gives "" because DBNull.ToString
	    /// returns an empty string. An unknown patientId throws, because Rows[0] does not exist on
	    /// an empty table.
	    /// </summary>
	    public static string GetCPRFromPatientId(int patientId)
	    {
	        SqlConnection cnn = DataManager.ActiveConnection("PrireRel");
            SqlDataAdapter adp = new SqlDataAdapter("SELECT cpr FROM Patient WHERE PatientId = " + patientId, cnn);
            DataTable dtb = new DataTable();
            // Fill opens the connection if it is closed and returns it to its earlier state
            // afterwards.
            adp.Fill(dtb);

            return (dtb.Rows[0]["cpr"]).ToString();
	    }
        /// <summary>
        /// Same lookup as GetCPRFromPatientId, but the IsNull check maps a NULL RiskProfile to "".
        /// An unknown patientId still throws at Rows[0].
        /// </summary>
        public static string GetRiskProfileFromPatientId(int patientId)
        {
            SqlConnection cnn = DataManager.ActiveConnection("PrireRel");
            SqlDataAdapter adp = new SqlDataAdapter("SELECT RiskProfile FROM Patient WHERE PatientId = " + patientId, cnn);
            DataTable dtb = new DataTable();
            adp.Fill(dtb);
            string retVal = "";
            if (!dtb.Rows[0].IsNull("RiskProfile"))
            {
                retVal = (dtb.Rows[0]["RiskProfile"]).ToString();
            }
            return retVal;
        }
        /// <summary>
        /// These are the export tables on the "ElbeTo" connection. A header row per invoice holds
        /// ExportedDate, and each export adds an item row under that header with a text in
        /// "beskrivelse".
        /// </summary>
        public const string TABLE_BKTINVOICEEXPORT = "PRIDANIAInvoiceExport";
        public const string TABLE_BKTINVOICEEXPORTITEM = "PRIDANIAInvoiceExportItem";
        public const string ELBETO_BKTINVOICEEXPORTID = "PRIDANIAInvoiceExportId";
        public const string ELBETO_INVOICEID = "invoiceId";
        public const string ELBETO_EXPORTEDDATE = "ExportedDate";

        public const string ELBETOITEM_BKTINVOICEEXPORTITEMID = "PRIDANIAInvoiceExportItemId";
        public const string ELBETOITEM_BKTINVOICEEXPORTID = "PRIDANIAInvoiceExportId";
        public const string ELBETOITEM_BESKRIVELSE = "beskrivelse";

        /// <summary>
        /// Used here to warn when the item insert in UpdatePrismeExportId affects an unexpected
        /// number of rows.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);		


        #region MaxExportid
        /// <summary>
        /// Returns found MaxId 
        /// </summary>
        public static int GetMaxExportId()
        {
            SqlConnection con = DataManager.ActiveConnection("ElbeTo");
            // MAX over an empty table still returns one row, holding NULL, so Rows[0] below always
            // exists.
            DataTable dtb = DataManager.Execute("SELECT MAX(PRIDANIAInvoiceExportId) AS PRIDANIAInvoiceExportId " + "FROM PRIDANIAInvoiceExport", con);
            // A NULL from an empty table becomes "" through DBNull.ToString. For example, IDs 4
            // and 9 give "9", and no rows give "".
            string maxPRIDANIAInvoiceExportId = dtb.Rows[0]["PRIDANIAInvoiceExportId"].ToString();

            // An empty string means the table has no rows, so 0 is returned instead of calling
            // int.Parse on "".
            if (!maxPRIDANIAInvoiceExportId.Equals(""))
            {
                return int.Parse(maxPRIDANIAInvoiceExportId);
            }
            return 0;
        }

        /// <summary>
        /// Same pattern as GetMaxExportId: 0 when PRIDANIAInvoiceExportItem has no rows.
        /// </summary>
        public static int GetMaxTransactionId()
        {
            SqlConnection con = DataManager.ActiveConnection("ElbeTo");
            DataTable dtb = DataManager.Execute("SELECT MAX(PRIDANIAInvoiceExportItemId) AS PRIDANIAInvoiceExportItemId " + "FROM PRIDANIAInvoiceExportItem", con);
            // This reads the aliased column through ELBETOITEM_BKTINVOICEEXPORTITEMID, whose value
            // matches the alias in the query.
            string maxPRIDANIAInvoiceExportItemId = dtb.Rows[0][ELBETOITEM_BKTINVOICEEXPORTITEMID].ToString();

            if (!maxPRIDANIAInvoiceExportItemId.Equals(""))
            {
                return int.Parse(maxPRIDANIAInvoiceExportItemId);
            }
            return 0;
        }
        #endregion MaxExportid

        #region Update ExportId
        /// <summary>
        /// Records a Prisme export for one invoice: at most one PRIDANIAInvoiceExport header per
        /// invoice, then a new item row, then sets bit 1 of exportBatchId. Throws if the item
        /// insert does not affect exactly one row; the header insert is not undone in that case.
        /// </summary>
        public static void UpdatePrismeExportId(int invoiceId, int exportId, int transactionId, string beskrivelse)
        {
            // A fixed en-US culture keeps the text layout the same whatever culture the machine
            // runs under.
            string nowString = DateTime.Now.ToString("G", new CultureInfo("en-US"));           
            
            // The IF NOT EXISTS guard makes the header insert a no-op when the invoice already has
            // a header, so repeated exports of one invoice share a single header row.
            var exportInsertComand = new SqlCommand("IF NOT EXISTS(SELECT * FROM PRIDANIAInvoiceExport WHERE invoiceId = "+invoiceId+") BEGIN " +
                                             				"INSERT INTO PRIDANIAInvoiceExport (invoiceId, ExportedDate) " +
                                             				"VALUES (" + invoiceId.ToString() + ", '" + nowString + "') END",
                                                DataManager.ActiveConnection("ElbeTo"));
            // SqlCommand.ExecuteNonQuery needs an open connection, so the connection from
            // ActiveConnection must already be open here.
            exportInsertComand.ExecuteNonQuery();
            
            // The invoice's own header, whether made above or before.
            var idresult = new SqlCommand("SELECT PRIDANIAInvoiceExportId FROM PRIDANIAInvoiceExport WHERE invoiceId = @invoiceId",
            DataManager.ActiveConnection("ElbeTo"));
            idresult.Parameters.AddWithValue("@invoiceId", invoiceId);
            // ExecuteScalar returns the first column of the first row. The cast requires
            // PRIDANIAInvoiceExportId to be an int column, and the row always exists because of
            // the insert above.
            int invoiceExportId = (int)idresult.ExecuteScalar();
            
            // Each call adds a new item row, so every export of the same invoice leaves its own
            // item under the shared header.
            var itemInsertCommand = new SqlCommand("INSERT INTO PRIDANIAInvoiceExportItem (PRIDANIAInvoiceExportId, beskrivelse) " +
                                             				"VALUES (" + invoiceExportId.ToString() + ", @beskrivelse)",
                                             				DataManager.ActiveConnection("ElbeTo"));
            // A null beskrivelse is stored as an empty string, not as NULL.
            itemInsertCommand.Parameters.AddWithValue("@beskrivelse", beskrivelse ?? "");
            var res = itemInsertCommand.ExecuteNonQuery();
            // A single-row INSERT ... VALUES normally reports 1, so any other count is treated as
            // a failure and the exportBatchId flag is left unset.
            if (res != 1)
            {
                log.Warn("exportBatchId Update: Rows updated was " + res + ", should have been 1");
                throw new ArgumentException("Error when updating exportId for invoiceid = " + invoiceId);
            }
            // The bitwise OR sets bit 1 and keeps the other bits. For example, 2 becomes 3 and 1
            // stays 1, so running this twice is harmless. It runs on the "PrireRel" connection,
            // separate from the export inserts above.
            DataManager.ExecuteNonQuery("UPDATE PRIDANIAInvoice SET exportBatchId = exportBatchId | 1 WHERE InvoiceId = " + invoiceId, DataManager.ActiveConnection("PrireRel"));
        }

        /// <summary>
        /// Sets bit 2 of exportBatchId first and then writes a PRIDANIA_MEDCOM_LOG row. If the log
        /// insert throws, the bit stays set.
        /// </summary>
        public static void UpdateMedComExportId(int invoiceId, DateTime timestamp, string filename, string kuvertId)
        {
            // OR with 2 keeps bit 1. For example, 1 becomes 3, and a value that already has bit 2
            // is unchanged.
            DataManager.ExecuteNonQuery("UPDATE PRIDANIAInvoice SET exportBatchId = exportBatchId | 2 WHERE InvoiceId = " + invoiceId, DataManager.ActiveConnection("PrireRel"));
            var logInsertCommand = new SqlCommand("INSERT INTO PRIDANIA_MEDCOM_LOG(invoiceId,medcomFileName,medcomLetterId,sent) values ("
                                        + invoiceId + ",@filename,@kuvertId,'" + timestamp.ToString("yyyy-MM-dd HH:mm:ss.s") + "')",
                                        DataManager.ActiveConnection("PrireRel"));
            // A null filename or kuvertId is stored as an empty string.
            logInsertCommand.Parameters.AddWithValue("@filename", filename ?? "");
            logInsertCommand.Parameters.AddWithValue("@kuvertId", kuvertId ?? "");
            logInsertCommand.ExecuteNonQuery();
        }
        #endregion Update ExportId

        #region Email
		/// <summary>
		/// patientId arrives as a string and is passed as a parameter; null is sent as DBNull. When
		/// no row matches, the method returns "", and a NULL email also yields "" through ToString.
		/// </summary>
		public static string GetEmailFromPatientId(string patientId)
		{
			SqlConnection con = DataManager.ActiveConnection("PrireRel");
			SqlDataAdapter dad = new SqlDataAdapter("SELECT email FROM Patient WHERE PatientId = @patientId", con);
			dad.SelectCommand.Parameters.AddWithValue("@patientId", (object)patientId ?? DBNull.Value);
			DataTable dtb = new DataTable();
			dad.Fill(dtb);
            if (dtb.Rows.Count > 0)
            {
                return (dtb.Rows[0]["email"]).ToString();
            }
            return "";
		}
		#endregion Email

        #region PatientClinic
        /// <summary>
        /// Builds a PatientClinicInfo for one invoice. Each field is left at its "" default when
        /// the invoice is not found.
        /// </summary>
        public static PatientClinicInfo GetPatientClincInfoFromInvoiceId(string invoiceId)
        {
            SqlConnection con = DataManager.ActiveConnection("PrireRel");
            // The RIGHT OUTER JOIN keeps the invoice row even when its patient or dentist is
            // missing. The LEFT OUTER JOIN keeps it when the clinic is missing. Any columns from
            // the missing tables come back NULL and become "" below.
            SqlDataAdapter dad = new SqlDataAdapter("SELECT CLINIC.name, CLINIC.streetAddress, DENTIST.name AS treatmentprovider, CLINIC.phoneNumber, CLINIC.clinicId, CLINIC.email " +
                                                    "FROM          DENTIST INNER JOIN PATIENT    ON DENTIST.dentistId   = PATIENT.dentistId " +
                                                    "RIGHT OUTER JOIN PRIDANIAInvoice ON PATIENT.patientId   = PRIDANIAInvoice.patientId LEFT OUTER JOIN CLINIC     ON PRIDANIAInvoice.clinicId = CLINIC.clinicId WHERE       (PRIDANIAInvoice.invoiceId = @invoiceId)", con);
            dad.SelectCommand.Parameters.AddWithValue("@invoiceId", (object)invoiceId ?? DBNull.Value);
            
            DataTable dtb = new DataTable();
            dad.Fill(dtb);
            PatientClinicInfo info = new PatientClinicInfo();

            // Only the first row is read; any further rows from the joins are ignored.
            if (dtb.Rows.Count > 0)
            {
                // This reads CLINIC.clinicId through the PRIDANIAInvoice constant; both are named
                // "clinicId".
                info.Clinicid = dtb.Rows[0][BKTINVOICE_CLINICID].ToString();
                info.Name = dtb.Rows[0]["name"].ToString();
                info.StreetAddress = dtb.Rows[0]["streetAddress"].ToString();
                info.TreatmentProvider = dtb.Rows[0]["treatmentprovider"].ToString();
                info.PhoneNumber = dtb.Rows[0]["phoneNumber"].ToString();
                info.Email = dtb.Rows[0]["email"].ToString();
            }
            return info;
        }
        #endregion PatientClinic

    }//end class
}//end namespace
