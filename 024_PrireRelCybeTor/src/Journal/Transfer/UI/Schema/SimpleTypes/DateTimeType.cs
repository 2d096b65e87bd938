/*
 * Holds a timestamp leaf and converts it between DateTime and the text forms used in the transfer
 * XML. Write emits the value with a "T" separator and three-digit milliseconds in the invariant
 * culture. Read parses the first child's text with DateTime.Parse under the current culture, while
 * the string and XmlElement constructors demand exact patterns. ToString puts a space where Write
 * puts "T", matching the pattern the string constructor accepts.
 */
using log4net;
using System;
using System.Globalization;
using System.Xml;

namespace PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes {
    /// <summary>
    /// Summary description for DateTimeType.
    /// </summary>
    [System.Diagnostics.DebuggerDisplay("DateTimeType ( {mValue.ToString(\"dd-MM-yyyy HH:mm:ss\")} )")]
    internal class DateTimeType : AbstractSimpleType {
        [System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)]
        private DateTime value;

        public DateTime Value {
            get { return value; }
            set { this.value = value; }
        }

        public DateTimeType() {
            // The default is the current local time, not DateTime.MinValue.
            value = DateTime.Now;
        }

        public DateTimeType(DateTime value) {
            this.value = value;
        }

        public DateTimeType(string value) {
            try {
                // FFF lets the fractional seconds be shorter or absent, whereas the fff in the
                // XmlElement constructor requires exactly three digits.
                this.value = DateTime.ParseExact(value, "yyyy-MM-dd HH:mm:ss.FFF", new DateTimeFormatInfo());
            }
            catch (Exception exc) {
                throw exc;
            }
        }

        public DateTimeType(XmlElement root) {
            try {
                value = DateTime.ParseExact(root.FirstChild.Value, "yyyy-MM-ddTHH:mm:ss.fff", new DateTimeFormatInfo());
            }
            catch (Exception exc) {
                throw exc;
            }
        }

        public override string ToString() {
            return value.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture);
        }

        public static DateTimeType Generate(DateTime? value) {
            if (value.HasValue) {
                return new DateTimeType(value.Value);
            }

            return null;
        }

        protected override void Read(XmlNodeList nodes) {
            value = DateTime.Parse(nodes[0].Value);
        }

        protected override void Write(XmlDocument doc, XmlElement root) {
            XmlText xt = doc.CreateTextNode(value.ToString("yyyy-MM-ddTHH:mm:ss.fff", CultureInfo.InvariantCulture));

            root.AppendChild(xt);
        }
    }
}
