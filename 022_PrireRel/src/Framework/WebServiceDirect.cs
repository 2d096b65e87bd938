/*
 * Sends an error report, held as an XmlDocument, to the error-report web service as a background
 * operation built on the AsyncOperation base. DoWork starts SendViaWebService on a separate thread
 * and polls it every SleepTime milliseconds; when CancelRequested becomes true it aborts the
 * thread and acknowledges the cancel. SendWrapper stores the send result in the inherited success
 * field. Without a screenshot the report goes out in one call; with one, the report is submitted
 * first to obtain an id, and the screenshot follows as base64 JPEG under that id. The remaining
 * methods are standalone base64 and image-encoding helpers.
 */
using log4net;
using System;
using System.Text;
using System.Xml;
using System.ComponentModel;
using System.Threading;
using PrireRel.Framework.dk.aldetix.www;
using System.IO;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Imaging;
using System.Reflection;

namespace PrireRel.Framework
{
    public class WebServiceDirect : AsyncOperation
    {
        private XmlDocument _xml;
        private Image _screenshot;
        private Thread process;
        /// <summary>
        /// Polling interval in milliseconds for DoWork; a cancel request waits up to one interval
        /// before the worker thread is aborted.
        /// </summary>
        public int SleepTime = 500;
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        
        public WebServiceDirect(XmlDocument xml, Image screenshot,ISynchronizeInvoke isi):base(isi)
        {
            _xml = xml;
            _screenshot = screenshot;
        }

        /// <summary>
        /// Re-encodes the image as JPEG whatever its source format and returns the encoded bytes.
        /// </summary>
        public byte[] ImageToByteArray(Image imageIn)
        {
            MemoryStream ms = new MemoryStream();
            imageIn.Save(ms, ImageFormat.Jpeg);
            return ms.ToArray();
        }

        /// <summary>
        /// Appends a screenshot element holding the base64 JPEG under the first errorreport
        /// element, changing doc in place; the return value is that same document, which must
        /// contain an errorreport element.
        /// </summary>
        static XmlDocument EmbedImage(XmlDocument doc,Image img)
        {
            XmlElement screenshot = doc.CreateElement("screenshot");
            
            doc.GetElementsByTagName("errorreport")[0].AppendChild(screenshot);

            MemoryStream ms = new MemoryStream();
            img.Save(ms, ImageFormat.Jpeg);

            XmlText b64screenshot = doc.CreateTextNode(Convert.ToBase64String(ms.ToArray()));
            screenshot.AppendChild(b64screenshot);

            return doc;
        }

        static String Base64Image(Image img)
        {
            MemoryStream ms = new MemoryStream();
            img.Save(ms, ImageFormat.Jpeg);
            return Convert.ToBase64String(ms.ToArray());
        }

        static String ImageToString(Image img)
        {
            MemoryStream ms = new MemoryStream();
            img.Save(ms, ImageFormat.Jpeg);
            return ms.ToString();
        }

        /// <summary>
        /// Returns true only when the report, and the screenshot if one was given, were accepted;
        /// any exception from the service is logged and turned into false.
        /// </summary>
        private bool SendViaWebService()
        {
            SubmitErrorReportService ws = new SubmitErrorReportService();
            ws.Url = ErrorHandler.WebserviceUrl;
            ws.PreAuthenticate = false;

            try
            {
                if (_screenshot == null)
                {
                    // We don't have a screenshot, so do it the simple way :) - and don't request a screenshot, since we haven't got one!
                    string id = ws.SUBMITERRORREPORT(_xml.InnerXml, false);
                    // Any id other than the empty string counts as accepted.
                    if (id != "")
                    {
                        log.Error("ErrorReport submitted ok (id=" + id + ")");
                        return true;
                    }
                }
                else
                {
                    // We got a screenshot

                    // Since we want submit a screenshot, ask for a varificationid token
                    string id = ws.SUBMITERRORREPORT(_xml.InnerXml, true);
                    if (id == "")
                    {
                        // Receive an error?
                        return false;
                    }

                    // We got an id - goodie :)
                    log.Error("ErrorReport submitted ok (id=" + id + ")");
                    // The overall result now rests on the screenshot upload alone, since the
                    // report has already been stored under id.
                    return ws.SUBMITSCREENSHOT(id, Base64Image(_screenshot));

                }
            }
            catch (Exception e)
            {
                log.Error("webservice error : " + e.Message);
            }
            return false;
        }
        /// <summary>
        /// Encodes the UTF-8 bytes of data as base64, so "hi" gives "aGk="; any failure, null input
        /// included, is rethrown as a plain Exception that carries only the original message.
        /// </summary>
        public string base64Encode(string data)
        {
            try
            {
                byte[] encData_byte = new byte[data.Length];
                encData_byte = System.Text.Encoding.UTF8.GetBytes(data);
                string encodedData = Convert.ToBase64String(encData_byte);
                return encodedData;
            }
            catch (Exception e)
            {
                throw new Exception("Error in base64Encode" + e.Message);
            }
        }
        public string base64Decode(string data)
        {
            try
            {
                System.Text.UTF8Encoding encoder = new System.Text.UTF8Encoding();
                System.Text.Decoder utf8Decode = encoder.GetDecoder();
                // Input that is not valid base64 throws FormatException here, which the catch
                // below rewraps.
                byte[] todecode_byte = Convert.FromBase64String(data);
                // Counting first sizes the char array exactly for the decoded text.
                int charCount = utf8Decode.GetCharCount(todecode_byte, 0, todecode_byte.Length);
                char[] decoded_char = new char[charCount];
                utf8Decode.GetChars(todecode_byte, 0, todecode_byte.Length, decoded_char, 0);
                string result = new String(decoded_char);
                return result;
            }
            catch (Exception e)
            {
                throw new Exception("Error in base64Decode" + e.Message);
            }
        }

        /// <summary>
        /// Thread entry point; the result goes to the inherited success field rather than back to
        /// DoWork.
        /// </summary>
        void SendWrapper()
        {
            success = SendViaWebService();
        }

        protected override void DoWork()
        {           
            // This all we do...
            process = new Thread(SendWrapper);
            process.Start();

            // The loop sleeps before each check, so even a quick send keeps DoWork running until a
            // check finds the thread finished.
            while (process.IsAlive)
            {
                Thread.Sleep(SleepTime);

                if (CancelRequested)
                {
                    // After Abort the loop keeps polling until the thread is no longer alive.
                    process.Abort();
                    AcknowledgeCancel();
                }
            }
        }
    }
}
