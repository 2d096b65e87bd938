/*
 * Builds one MedCom RUC03 EDI letter from sent invoices whose status is 300, whose exportBatchId
 * has bit value 2 clear, and which were last updated more than Retention days ago. For each
 * invoice with a valid CPR, it loads the invoice's 'SYG' lines and turns product codes below 5000
 * into EDIYdelse services. Those services are grouped into EDIRegning bills of at most 15, and the
 * publicInsShare amounts are summed. The envelope start and end records are then filled in,
 * MedComWriter writes the letter, and DBHelper marks each included invoice with the export date,
 * output file and envelope number. Run returns false when nothing qualifies.
 */
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data;
using System.Data.SqlClient;
using System.Reflection;
using log4net;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Base;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.MedCom;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Economy;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.ObjectWriters;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Tasks.Prisme;
using System.Globalization;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.MedCom.Letter;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Tasks.MedCom
{
    internal class MedComTask : IRunnableTask
    {
        private string taskname = "MedComTask";
        readonly CultureInfo ci = new CultureInfo( "da-dk" );
        #region IRunnableTask Members

        public MedComTask()
        {
        }

        public bool Run()
        {
            List<int> weeknumbers = new List<int>();

            //target invoice
            string invoiceNumberForEDIKuvertNr = "";
            string invoiceNumberForEDIBrevNr = "";
            double sumPublicShareForEDICommonAgreement = 0;
            // Week numbers of every Wednesday in the current month, in date order; the settlement
            // week below takes the second to last of them.
            int[] weeknos = WeeknumbersFromWeekday( DayOfWeek.Wednesday, DateTime.Now );
            
            var retention = ConfigurationManager.AppSettings["Retention"];
            int retentionDays;
            // A missing or non-numeric Retention leaves retentionDays at 0, so the filter becomes
            // "updated before now".
            int.TryParse( retention, out retentionDays );

            // In SQL Server, GetDate() - n subtracts n days. "exportBatchId & 2 = 0" is false for
            // NULL, which is why PrepareDatabaseTask sets NULL ids to 0 first.
            DataTable sentInvoices = DataManager.Execute( " SELECT * FROM PRIDANIAInvoice WHERE invoiceStatus = 300 AND exportBatchId & 2 = 0 AND lastUpdatedDate < (GetDate() - "+retentionDays+")", "PrireRel" );
            EDIRegningCollection oRegningCollection = new EDIRegningCollection();

            log.Info( "Found " + sentInvoices.Rows.Count + " invoices applicable for healthcare processing" );

            if( sentInvoices.Rows.Count == 0 )
            {
                log.Info( "Stopping task" );
                return false;
            }

            var processedLines = 0;
            var usedLines = 0;
            var skippedLines = 0;
            List<int> letterInvoices = new List<int>();
            
            foreach( DataRow invoiceRow in sentInvoices.Rows )
            {
                // Direct casts throw InvalidCastException if either column holds DBNull, which
                // aborts the whole run before any file is written.
                int invoiceNr = (int)invoiceRow["invoiceId"];
                int patientId = (int)invoiceRow["patientId"];
                // An invoice whose patient has an invalid CPR is skipped and left unmarked, so it
                // is sent once the CPR is corrected.
                string CPR = DBHelper.GetCPRFromPatientId( patientId );

                if( !PrismeTaskHelper.IsValidCPR( CPR ) )
                {
                    log.Warn( "Skipping row: invalid CPR " + CPR + " invoice nr." + invoiceNr );
                    continue;
                }
                // Listed before its lines are read, so an invoice with no public lines is still
                // marked as exported even though it adds no bill.
                letterInvoices.Add( invoiceNr );

                DateTime invoiceStart = (DateTime)invoiceRow["treatmentStart"];
                DateTime invoiceEnd = (DateTime)invoiceRow["treatmentEnd"];
                DataTable invoiceLines = DataManager.Execute( "SELECT PRIDANIAInvoiceItem.*, PRIDANIAProduct.ProductCode "
                          + " FROM PRIDANIAInvoiceItem INNER JOIN PRIDANIAProduct ON PRIDANIAInvoiceItem.productId = PRIDANIAProduct.productId "
                          + "WHERE PRIDANIAProduct.agreementtype = 'SYG' AND invoiceId = " + invoiceNr, "PrireRel" );

                EDIPatient oPatient = new EDIPatient();
                oPatient.PatID11 = DBHelper.GetCPRFromPatientId( patientId );
                oPatient.IMSFU = "IM";
                // yyyyMMdd format, so treatment starting on the 5th of March 2024 becomes
                // "20240305".
                oPatient.Startdato42 = invoiceStart.ToString( "yyyyMMdd" );
                oPatient.Slutdato43 = invoiceEnd.ToString( "yyyyMMdd" );
                oPatient.Statistik15abcde = DBHelper.GetRiskProfileFromPatientId( patientId );

                List<EDIRegning> oRegningList = new List<EDIRegning>();

                EDIYdelse oYdelse = null;
                int ydelsescounter = 0;
                foreach( DataRow invoiceLine in invoiceLines.Rows )
                {
                    processedLines++;
                    // A non-numeric ProductCode throws FormatException and ends the run with
                    // nothing written.
                    int productCode = int.Parse( invoiceLine["ProductCode"].ToString() );

                    // Starts a new EDIRegning every 15 counted services. The counter only moves on
                    // public lines, so only a public line opens a bill.
                    if( productCode < 5000 && ydelsescounter % 15 == 0 )
                    {
                        // Example: 32 public lines open bills at counts 0, 15 and 30, giving bills
                        // of 15, 15 and 2 services.
                        oRegningList.Add( new EDIRegning( oPatient ) );
                    }

                    //leaving out >= 5000, these are not public
                    if( productCode < 5000 )
                    {
                        oYdelse = new EDIYdelse();
                        oYdelse.Tidspunktskode18to32 = "0"; //required field
                        oYdelse.Ydelsesnr18to32 = productCode.ToString();
                        oYdelse.Behandlingsdato18to32 = invoiceStart.ToString( "yyyyMMdd" );
                        oYdelse.Antalydelser = invoiceLine["amount"].ToString();
                        // Always the bill opened most recently; the first public line of an
                        // invoice has count 0, so a bill exists by then.
                        oRegningList[oRegningList.Count - 1].Add( oYdelse );
                        double publicInsShare;
                        // Parsed in the current culture, like the ToString it comes from. A value
                        // that cannot be parsed adds nothing to the total, but its service is
                        // still sent.
                        if( double.TryParse( invoiceLine["publicInsShare"].ToString(), out publicInsShare ) )
                        {
                            sumPublicShareForEDICommonAgreement += publicInsShare;
                        }
                        ydelsescounter++;

                        usedLines++;
                    }
                    else
                    {
                        skippedLines++;
                    }
                }

                // Bills from all invoices go into one collection, so the run produces a single
                // letter.
                foreach( EDIRegning regning in oRegningList )
                {
                    oRegningCollection.Add( regning );
                }

                // Overwritten for each qualifying invoice, so envelope and letter numbers come
                // from the last one. Invoice number 1234 gives KuvertNr "1234" and BrevNr "1234A".
                invoiceNumberForEDIKuvertNr = invoiceRow["invoiceNumber"].ToString();
                invoiceNumberForEDIBrevNr = invoiceRow["invoiceNumber"].ToString() + "A";

            }

            log.DebugFormat( "Total invoice lines processed : {0}", processedLines );
            log.DebugFormat( "Invoice lines used : {0}", usedLines );
            log.DebugFormat( "Invoice lines skipped due to productCode(Ydelsesnr)>=5000 : {0}", skippedLines );

            // With every invoice skipped there is no letter to write, as when none was found.
            if( letterInvoices.Count == 0 )
            {
                log.Info( "Stopping task" );
                return false;
            }
            
                EDIStart editStart = new EDIStart();
                editStart.UNOC = "UNOC";
                editStart.AfsLok = ConfigurationManager.AppSettings["SenderEAN"];
                editStart.ModtLok = ConfigurationManager.AppSettings["ReceiverEAN"];
                editStart.KuvSendtDato = DateTime.Now.ToString( "yyMMdd" );
                editStart.KuvSendtKl = DateTime.Now.ToString( "HHmm" );
                editStart.KuvertNr = invoiceNumberForEDIKuvertNr;
                editStart.KUVKVIT = "0";
                editStart.BrevNr = invoiceNumberForEDIBrevNr;
                editStart.MEDRUC = "MEDRUC";
                editStart.VERSION = "U0331U";
                editStart.BrvStat = "RUC03";
                editStart.REGN0002 = "REGN0003";
                editStart.BrevDannetTid = DateTime.Now.ToString( "yyyyMMddHHmm" );
                // Four digits of the year plus a two-digit week, so week 7 becomes "07". Every
                // month has at least four Wednesdays, so index Length - 2 always exists.
                editStart.Afregnuge = DateTime.Now.ToString( "yyyy" ) + weeknos[weeknos.Length - 2].ToString( "00" );
                editStart.Antalregninger7 = oRegningCollection.Count.ToString();
                // With "#.00", 1234.5 gives "1234.50", but a total below one loses its leading
                // zero: 0.5 gives ".50" and 0 gives ".00".
                editStart.Totalbeloebregning8 = sumPublicShareForEDICommonAgreement.ToString( "#.00", CultureInfo.GetCultureInfo( "en-US" ).NumberFormat );
                editStart.Ydernummer4 = ConfigurationManager.AppSettings["ProviderNr"];
                editStart.Vagtomraade10 = "0000";
                editStart.Speciale6 = "50";
                editStart.Modtamt = ConfigurationManager.AppSettings["ReceiverRegion"];

                EDISlut editSlut = new EDISlut();
                // The fixed 12 is added to the collection's own count, so a collection reporting
                // 40 segments gives "52".
                editSlut.AntSeg = ( oRegningCollection.SegmentCount() + 12 ).ToString();
                editSlut.BrevNr = invoiceNumberForEDIBrevNr;
                editSlut.AntUNH = "1";
                editSlut.KuvertNr = invoiceNumberForEDIKuvertNr;

                RUC03 oRUC03 = new RUC03( editStart, oRegningCollection, editSlut );

                //writer class
                MedComWriter mcw = new MedComWriter();
                // The file is written before the database updates, so a failed update leaves a
                // written letter whose invoices are not marked.
                mcw.Write( oRUC03.ToString() );

                DateTime exportedDate = DateTime.Now;
                foreach( int invoiceId in letterInvoices )
                {
                    // Every invoice in the letter gets the same timestamp, output file and
                    // envelope number.
                    DBHelper.UpdateMedComExportId( invoiceId, exportedDate, mcw.OutputFile, editSlut.KuvertNr );
                }

                return true;
            }
        /// <summary>
        /// Walks day by day from the first of dt's month and collects the week number of each day
        /// matching dow, stopping at the first day of the next month. Each match is also printed to
        /// the console.
        /// </summary>
        static int[] WeeknumbersFromWeekday( DayOfWeek dow, DateTime dt )
        {
            CultureInfo ci = new CultureInfo( "da-dk" );
            System.Collections.Generic.List<int> weekDates;
            weekDates = new System.Collections.Generic.List<int>();
            int i = 0;
            // Built from year and month with day 1, so only the month of dt matters, not its day
            // or time.
            DateTime cur = DateTime.Parse( dt.Year + "-" + dt.Month + "-01" ); //fist of the month
            for( i = cur.Month; ( cur.Month == i ); cur = cur.AddDays( 1 ) )
            {
                if( cur.DayOfWeek == dow )
                {
                    // Week 1 is the first week with at least four days in the new year, and weeks
                    // start on Monday.
                    weekDates.Add( ci.Calendar.GetWeekOfYear( cur, CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday ) );
                    System.Console.WriteLine( cur.ToString() );
                }
            }
            return weekDates.ToArray();
        }
        #endregion

        #region IRunnableTask Members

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

        #region Logging
        private static readonly ILog log = LogManager.GetLogger( MethodBase.GetCurrentMethod().DeclaringType );
        #endregion
    }
}
