/*
 * Reads every file in the directory set by MedComReceiptDirectory and parses each line with
 * MedComReceiptParser. For each non-null ReceiptRow it appends every key and value to one text
 * body, with a header naming each file. The whole body is then sent in one mail using the mailTo,
 * mailFrom, SMTPHost and SMTPPort settings. Mail failures are logged and swallowed, and Run
 * reports success regardless.
 */
using System;
using System.Collections;
using System.Configuration;
using System.Data.SqlClient;
using System.IO;
using System.Net.Mail;
using System.Reflection;
using log4net;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Base;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.MedCom;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Economy;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.ObjectWriters;
using PrireRel.CybeTor.PRIDANIA.Export.Client.Tasks.Prisme;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Tasks.MedCom
{
    internal class MedComreceiptTask : IRunnableTask
    {
        const string VARIABLE = @"(.+)";
        string taskname = "";
        public MedComreceiptTask()
        {
            // The task name is the runtime class name rather than a fixed string.
            taskname = GetType().Name;
        }
        #region IRunnableTask Members

        public bool Run()
        {
            MedComReceiptParser mcrp = new MedComReceiptParser();

            // Every file in the directory is read, whatever its extension; a missing setting or
            // directory throws before any mail is built.
            string[] receiptFiles = Directory.GetFiles( ConfigurationManager.AppSettings["MedComReceiptDirectory"] );

            TextReader tr;
            string mailString = "";
            foreach( string file in receiptFiles )
            {
                tr = new StreamReader( file );
                // No line break follows the header, so the first key of that file continues on the
                // same line.
                mailString += "------------ " + file + " -------------";
                string line;
                while( ( line = tr.ReadLine() ) != null )
                {
                    ReceiptRow rr = mcrp.Parse( line );
                    // Lines the parser returns null for add nothing to the mail.
                    if( rr != null )
                    {
                            foreach( string key in rr.Keys )
                            {
                                mailString += key + " : " + rr[key] + Environment.NewLine; //concatenate
                            }
                    }
                }
                // Logged after the file has been read completely.
                log.Info( "Parsing negative receipt file found: " + file );
            }
            // Sent once per run, even when the directory held no files and the body is empty.
            SendMail( mailString );
            return true;
        }

        /// <summary>
        /// Gives an empty string for a missing key; a key that is present with a null value would
        /// throw on ToString.
        /// </summary>
        string GetKeyValue( Hashtable ht, object key )
        {
            string val = "";
            if( ht.ContainsKey( key ) )
            {
                val = ht[key].ToString();
            }
            return val;
        }

        static void SendMail( string message )
        {
            string mailTo = ConfigurationManager.AppSettings["mailTo"];
            string mailFrom = ConfigurationManager.AppSettings["mailFrom"];
            string SMTPHost = ConfigurationManager.AppSettings["SMTPHost"];
            string SMTPPort = ConfigurationManager.AppSettings["SMTPPort"];
            log.Info( "Sending negative receipts to: " + ConfigurationManager.AppSettings["mailTo"] );
            // int.Parse of SMTPPort sits inside the try, so a missing or non-numeric port ends in
            // the error log rather than an exception.
            try
            {
                //Instantiate SMTP
                SmtpClient smtp = new SmtpClient( SMTPHost, int.Parse( SMTPPort ) );
                //Instantiate sending mail and populate from, to, title and body
                MailMessage msg = new MailMessage( mailFrom, mailTo );
                msg.Subject = "Negativ kvittering fra MedCom";
                msg.Body = message;
                //Send mail
                smtp.Send( msg );

                log.Info( "Mail sent with success!" );
            }
            catch( Exception )
            {
                // The exception is not passed to the log and is not rethrown, so the caller cannot
                // tell the mail was not sent.
                log.Error( "An error occured while sending mail with negative receipt" );
            }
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

        #region Logging declaration
        private static readonly ILog log = LogManager.GetLogger( MethodBase.GetCurrentMethod().DeclaringType );
        #endregion
    }
}
