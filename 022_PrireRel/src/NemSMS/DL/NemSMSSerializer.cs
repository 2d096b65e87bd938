/*
 * Turns objects into XML strings and back with XmlSerializer, and checks markup against an XSD
 * file. Serializing writes an indented document with an XML declaration into a StringWriter.
 * Deserializing converts the string to bytes with the chosen encoding and reads them back. Both
 * directions default to UTF-16 little-endian without a byte order mark. The static methods share
 * nothing. The validation methods are instance members that keep the message list and the reader
 * in fields, and each call replaces both.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Xml;
using System.Xml.Serialization;
using System.Text;
using System.IO;
using System.Xml.Schema;


namespace PrireRel.NemSMS.DL
{
    /// <summary>
    /// XML Serialization helper class
    /// </summary>
    public class NemSMSSerializer
    {

        #region Serialize methods
        /// <summary>
        /// Serializes an object as a result of XmlSerializer.Serialize(Stream, object). 
        /// </summary>
        public static string Serialize<T>(T xmlObject)
        {
            // Passing null picks the default encoding in SerializeObject.
            return Serialize<T>(xmlObject, null);
        }

        /// <summary>
        /// Serializes an object as a result of XmlSerializer.Serialize(Stream, object). 
        /// </summary>
        public static string Serialize<T>(T xmlObject, Encoding encoding)
        {
            XmlSerializer ser = new XmlSerializer(typeof(T));
            return SerializeObject(ser, xmlObject, encoding);
        }

        private static string SerializeObject(XmlSerializer serializer, object toSerialize, Encoding encoding)
        {
            XmlWriterSettings settings = new XmlWriterSettings();
            // UnicodeEncoding(false, false) is UTF-16 little-endian with no byte order mark.
            settings.Encoding = encoding ?? new UnicodeEncoding(false, false);
            settings.Indent = true;
            settings.IndentChars = "  ";
            // The declaration is kept in the output.
            settings.OmitXmlDeclaration = false;

            using (StringWriter textWriter = new StringWriter())
            {
                using (XmlWriter textreader = XmlWriter.Create(textWriter, settings))
                {
                    serializer.Serialize(textreader, toSerialize);
                    return textWriter.ToString();
                }
            }
        }
        #endregion

        #region Deserialize methods
        /// <summary>
        /// Deserializes xml markup from a string into an object
        /// </summary>
        public static T Deserialize<T>(string inputXml, Encoding encoding) where T : class
        {
            // The same default encoding as SerializeObject, so a string from Serialize with no
            // encoding can be read back here with no encoding.
            Encoding internalEncoding = encoding ?? new UnicodeEncoding(false, false);
            
            // The text is re-encoded so XmlReader can read it as a byte stream. The encoding
            // chosen here sets the bytes the reader must decode.
            byte[] buffer = internalEncoding.GetBytes(inputXml);

            XmlSerializer serializer = new XmlSerializer(typeof(T));

            T result = default(T);
            using (MemoryStream textStream = new MemoryStream(buffer))
            using (XmlReader txtreader = XmlReader.Create(textStream))
            {
                // CanDeserialize checks that the root element matches T. When it does not, result
                // stays default(T), which is null since T is a class, and null is returned instead
                // of an exception.
                if (serializer.CanDeserialize(txtreader))
                    result = (T)serializer.Deserialize(txtreader);
                return result;
            }
        }

        #endregion

        #region Validation methods

        private List<string> ValidateAfsendelseXML(string xml)   
        {
            // This relative path is resolved against the current working directory, two folders
            // up, so the result depends on where the process starts.
            String xsdMarkup = "..\\..\\XSD\\DKAL\\Afsendelse.xsd";
            return ValidateXML(xml, xsdMarkup);
        }


        private List<string> ValidateXML(string inputXml, string pathToSchema)
        {
            // Set up a validator
            validatorMessages = new List<string>();

            // Create the XmlReader object.
            XmlReaderSettings settings = new XmlReaderSettings();

            // Schema validation makes the reader check every node against the schemas added below.
            settings.ValidationType = ValidationType.Schema;


            // Read the XSD file into an XmlSchema object.
            XmlSchema schema;
            // FileShare.ReadWrite lets the schema be opened even while another process has it open
            // for writing.
            using (FileStream fs = new FileStream(pathToSchema, FileMode.Open, FileAccess.Read, System.IO.FileShare.ReadWrite))
            {
                schema = XmlSchema.Read(fs, null);
                settings.Schemas.Add(schema);
            }

            //Document is valid or invalid, inspect the error list.
            settings.ValidationEventHandler += new ValidationEventHandler(settings_ValidationEventHandler);

            // The reader is stored in a field so the event handler can report its current line and
            // position.
            myXmlTextReader = new XmlTextReader(new StringReader(inputXml));

            XmlReader txtreader = XmlReader.Create(myXmlTextReader, settings);
            
            // Reading to the end is what drives validation. Because a handler is attached, schema
            // errors are reported to it rather than thrown.
            while (txtreader.Read())
            {
            }

            return validatorMessages;
        }

        private void settings_ValidationEventHandler(object sender, ValidationEventArgs e)
        {
            String msg = String.Format("Line {0}, pos {1}: {2}", this.myXmlTextReader.LineNumber, myXmlTextReader.LinePosition, e.Message);
            this.validatorMessages.Add(msg);
        }
        #endregion

        /// <summary>
        /// State shared by ValidateXML and the handler during one validation run.
        /// </summary>
        private List<string> validatorMessages = new List<string>();
        private XmlTextReader myXmlTextReader;
    }

}
