/*
 * Helpers for showing MedCom messages and handling their attachments. MedcomMsgToHtml loads a
 * stored message body, restores escaped Break and Space tags, and transforms the body to HTML with
 * the viewEmessage stylesheet; a nested resolver serves that stylesheet's includes from the same
 * resource set. OpenBinaryAttachment finds a binary attachment by identifier, writes it to a temp
 * file and opens it. The remaining methods share one list of allowed extensions, which is used
 * both to validate files and to build a file dialog filter.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Xml;
using PrireRel.General.MedCom;
using System.IO;
using PrireRel.ObdeRa.Data;
using System.Xml.XPath;
using System.Xml.Xsl;
using System.Xml.Serialization;
using PrireRel.MedCom.DL.BinaryLetter;
using PrireRel.Framework;
using PrireRel.ObdeRa.MedCom.UI.Messages;
using System.Text.RegularExpressions;
using System.Diagnostics;

namespace PrireRel.ObdeRa.MedCom.UI
{
    class MedComUIHelper
    {
        public static string MedcomMsgToHtml(MedComMessageObject msg)
        {
            string messageBodyFound = DataManagerFactory.MedComMessageDataManager.GetMedComMessageBody(msg.MessageId);

            // Turns escaped self-closing Break or Space tags back into real elements so the
            // stylesheet can act on them. For example, "&lt;Space /&gt;" becomes "<Space />".
            // Forms without the slash stay escaped.
            messageBodyFound = Regex.Replace(messageBodyFound,
                @"&lt;((Break|Space)( )*/)&gt;","<$1>");

            StringBuilder sb = new StringBuilder();
            //write to string builder
            using (XmlWriter writer = XmlWriter.Create(sb))
            {
                XslCompiledTransform xct = new XslCompiledTransform();
                XmlDocument doc = new XmlDocument();
                // The stylesheet is parsed into an XmlDocument so that Load can be given the
                // custom resolver for its includes.
                doc.Load(new StringReader(PrireRel.ObdeRa.MedCom.UI.Messages.MedComMessageStylesheets.viewEmessage));
                //voodoo way to an xslCompiledTransform that knows how to
                //apply to resolve "helper.xsl" script files, when a
                //<xsl:include href="helper.xsl"/> reference is in the document.
                xct.Load(doc, null, new MedcomMessageStylesheetResolver());

                XmlReader reader = XmlReader.Create(new StringReader(messageBodyFound));
                //apply the transformation
                xct.Transform(reader, writer);
                return sb.ToString();
            }           
        }

        /// <summary>
        /// Serves included stylesheets from resources. The file name without its extension is the
        /// resource key, so ".../helper.xsl" looks up "helper". The local path is passed on as the
        /// base URI, so nested includes resolve the same way.
        /// </summary>
        private class MedcomMessageStylesheetResolver : XmlResolver
        {
            public override System.Net.ICredentials Credentials
            {
                // Credentials are ignored, because nothing is fetched from a network.
                set { }
            }

            public override object GetEntity(Uri absoluteUri, string role, Type ofObjectToReturn)
            {
                // Non-file URIs throw ArgumentException rather than being looked up.
                if (!absoluteUri.IsFile)
                    throw new ArgumentException("Only file based resolving supported",
                                                absoluteUri.ToString());

                string type = Path.GetFileNameWithoutExtension(new FileInfo(absoluteUri.LocalPath).Name);
                return XmlReader.Create(new StringReader(PrireRel.ObdeRa.MedCom.UI.Messages.MedComMessageStylesheets.ResourceManager.GetString(type))
                    , null, absoluteUri.LocalPath);
            }
        }

        /// <summary>
        /// Open a binary attachment (in the viewer associated with the extension)
        /// </summary>
        /// <param name="identifier"></param>
        public static bool OpenBinaryAttachment(string identifier)
        {
            List<MedComMessageBodyObject> medComMessageBodyObjects =
                DataManagerFactory.MedComMessageDataManager.FindBinaryAttachmentMessageBodies(new[] { identifier });
            if (medComMessageBodyObjects != null)
            {
                XmlSerializer deserializer = new XmlSerializer(typeof(Emessage));
                foreach (var result in medComMessageBodyObjects)
                {
                    using (var reader = new StringReader(result.MessageBody))
                    {
                        // Each body is deserialized as an Emessage, and only the objects of its
                        // first BinaryLetter are searched.
                        foreach (var attachment in ((Emessage)deserializer.Deserialize(reader)).BinaryLetter[0].BinaryObject)
                        {
                            // The stored GUID is compared in its 32-digit lowercase form without
                            // hyphens, so callers must pass that form. A stored identifier that is
                            // not a GUID makes Guid.Parse throw FormatException.
                            if (Guid.Parse(attachment.ObjectIdentifier).ToString("N").Equals(identifier))
                            {
                                string extension = attachment.ObjectExtensionCode.ToString();
                                // Attachments with the extension exe or com, in any case, are
                                // refused with false before anything is written.
                                if (new[] { "exe", "com" }.Contains(extension, StringComparer.OrdinalIgnoreCase))
                                    return false;
                                // The decoded bytes are saved as identifier.extension and opened
                                // with the program the shell associates with that extension.
                                Process.Start(FileHelper.SaveToTempFile(
                                    Convert.FromBase64String(attachment.Object_Base64Encoded), 
                                    identifier + "." + extension));
                                return true;
                            }
                        }
                    }
                }
            }

            // Reached when the lookup returns null or no attachment matches.
            return false;
        }

        private static string[] AllowedAttachmentsFileTypes()
        {
            // A new array is built on each call, so callers cannot change the shared list.
            return new[]
            {
                "pcx",     
                "tif",
                "jpg",
                "gif",
                "bmp",
                "png",
                "mpg",
                "dcm", 
                "scp",
                "txt",
                "rtf",
                "doc",
                "xls",
                "wpd",
                "exe",
                "pdf",
                "waw",
                "avi",
                "mid",
                "rmi",
                "com",
                "zip",
                "inh",
                "bin",
                "fnx"
            };
        }

        public static bool IsFileTypeAllowedAsAttachment(string fileType)
        {
            // The match ignores case, so "PDF" passes the same as "pdf".
            return AllowedAttachmentsFileTypes().Contains(fileType, StringComparer.OrdinalIgnoreCase);
        }

        /// <summary>
        /// Create a filter string for opening and saving attachments
        /// </summary>
        /// <returns></returns>
        public static string AllowedAttachmentsFilter()
        {
            // The first pass writes the "MedCom|" label and later passes add ";" separators. This
            // gives "MedCom|*.pcx;*.tif;...", the description|patterns form used by file dialog
            // filters.
            var filter = "";
            foreach (var type in AllowedAttachmentsFileTypes())
            {
                if (filter.Length > 0)
                    filter += ";";
                else
                    filter = "MedCom|";


                filter += "*." + type;
            }

            return filter;
        }

        public static bool IsFileNameValidAsAttachment(string originalFilename)
        {
            // The leading dot is stripped before the lookup. On rejection a message box naming the
            // extension is shown, so this method has a UI side effect.
            var extension = Path.GetExtension(originalFilename).TrimStart('.');
            if (!IsFileTypeAllowedAsAttachment(extension))
            {
                System.Windows.Forms.MessageBox.Show(string.Format("MedCom understøtter ikke filer af typen {0} som vedhæftning.", extension));
                return false;
            }

            return true;
        }
    }
}
