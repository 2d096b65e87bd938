/*
 * Identifies an end user by a CPR or a CVR number. Its child elements sit in the
 * urn:oio:adir:dagpenge:2009.07.01 namespace, although the type itself belongs to
 * urn:oio:dkal:1.0.0. The constructors choose which field to fill, and the two Get methods read
 * them back, with CPR taking precedence whenever it is non-empty.
 */
using System;
using System.ComponentModel;
using System.Xml.Schema;
using System.Xml.Serialization;

namespace PrireRel.NemSMS.DL.Entities
{
    [Serializable()]
    [XmlType(Namespace = "urn:oio:dkal:1.0.0", TypeName = "SlutbrugerIdentitetType")]
    [XmlRoot(Namespace = "urn:oio:dkal:1.0.0", IsNullable = false, ElementName = "SlutbrugerIdentitet")]
    [EditorBrowsable(EditorBrowsableState.Advanced)]
    public class SlutbrugerIdentitetType
    {
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "string", IsNullable = false, ElementName = "CPRnummerIdentifikator", Namespace = "urn:oio:adir:dagpenge:2009.07.01")]
        public String __CPRnummerIdentifikator;

        [XmlIgnore()]
        public String CPRnummerIdentifikator
        {
            get { return __CPRnummerIdentifikator; }
            set { __CPRnummerIdentifikator = value; }
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "string", IsNullable = false, ElementName = "CVRnummerIdentifikator", Namespace = "urn:oio:adir:dagpenge:2009.07.01")]
        public String __CVRnummerIdentifikator;

        [XmlIgnore()]
        public String CVRnummerIdentifikator
        {
            get { return __CVRnummerIdentifikator; }
            set { __CVRnummerIdentifikator = value; }
        }

        public SlutbrugerIdentitetType()
        {
        }

        /// <summary>
        /// This constructor chooses the field by length alone and does not trim: "12345678" goes to
        /// CVR, while "1234567890" or a padded " 12345678" goes to CPR. A null ident throws on
        /// Length.
        /// </summary>
        public SlutbrugerIdentitetType(String ident)
        {
            if (ident.Length == 8)     //Er det et cvr-nr
            {
                CVRnummerIdentifikator = ident;
            }
            else
            {
                CPRnummerIdentifikator = ident;
            }
        }

        /// <param name="cprCvr">Indiker om det er et CPR "P" eller CVR nr "V"</param>
        public SlutbrugerIdentitetType(String ident, String cprCvr)
        {
            // A null or empty ident leaves both fields null. Otherwise the trimmed value goes to
            // the field named by cprCvr, and an unrecognized cprCvr such as "X" yields ' ', so
            // neither field is set.
            if (String.IsNullOrEmpty(ident)) return;
            char type = IdentType(cprCvr);
            if (type == 'V')
            {
                CVRnummerIdentifikator = ident.Trim();
            }
            else if (type == 'P')
            {
                CPRnummerIdentifikator = ident.Trim();
            }
        }

        //Bestem om det er et CVR nr 'V' eller CPR nr 'P'
        private char IdentType(String cprCvr)
        {
            char type = ' ';
            // ToUpper makes the match case-insensitive, so "cvr" and "p" work too; a null cprCvr
            // throws here.
            String ct = cprCvr.ToUpper();
            if (ct == "V" || ct == "CVR") type = 'V'; else if (ct == "P" || ct == "CPR") type = 'P';
            return type;
        }

        /// <summary>
        /// Get identifier, either CPR or CVR number
        /// </summary>
        public String GetNummerIdentifikator()
        {
            // An empty CPR counts as absent, so the CVR value is returned, which is null when
            // neither number was set.
            if (!String.IsNullOrEmpty(CPRnummerIdentifikator))
            {
                return CPRnummerIdentifikator;
            }
            else return CVRnummerIdentifikator;
        }
        /// <summary>
        /// Get identifier type, either 'P' for CPR or 'V' for CVR
        /// </summary>
        public String GetNummerIdentifikatorType()
        {
            // This returns "V" whenever CPR is empty, including when neither number is set, so "V"
            // alone does not prove that a CVR is present.
            if (!String.IsNullOrEmpty(CPRnummerIdentifikator))
            {
                return "P";
            }
            else return "V";
        }

    }
}
