/*
 * Holds two separate string lists of message references, one of identifiers and one of URL
 * references. XmlSerializer writes each list as repeated MeddelelseIdentifikator or
 * MeddelelseURLreference elements directly under MeddelelseReferenceSamling. Each list field is
 * created on first read of its property, so code using the properties never sees null, while the
 * raw fields can still be null. Nothing in the class pairs the two lists by position or count.
 */
using System;
using System.ComponentModel;
using System.Xml.Schema;
using System.Xml.Serialization;

namespace PrireRel.NemSMS.DL.Entities
{
    [Serializable()]
    [XmlType(Namespace = "urn:oio:dkal:1.0.0", TypeName = "MeddelelseReferenceSamlingType")]
    [XmlRoot(Namespace = "urn:oio:dkal:1.0.0", IsNullable = false, ElementName = "MeddelelseReferenceSamling")]
    [EditorBrowsable(EditorBrowsableState.Advanced)]
    public class MeddelelseReferenceSamlingType
    {
        /// <summary>
        /// Type typeof(string) tells the serializer that each item is a string, written as the text
        /// of one element.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Type = typeof(string), Form = XmlSchemaForm.Qualified, DataType = "string", IsNullable = false, ElementName = "MeddelelseIdentifikator", Namespace = "urn:oio:dkal:1.0.0")]
        public MeddelelseIdentifikatorCollection __MeddelelseIdentifikatorCollection;

        [XmlIgnore()]
        public MeddelelseIdentifikatorCollection MeddelelseIdentifikatorCollection
        {
            get
            {
                if (__MeddelelseIdentifikatorCollection == null) __MeddelelseIdentifikatorCollection = new MeddelelseIdentifikatorCollection();
                return __MeddelelseIdentifikatorCollection;
            }
            set { __MeddelelseIdentifikatorCollection = value; }
        }

        /// <summary>
        /// The schema types these items as anyURI, but each item is held as a string.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Type = typeof(string), Form = XmlSchemaForm.Qualified, DataType = "anyURI", IsNullable = false, ElementName = "MeddelelseURLreference", Namespace = "urn:oio:dkal:1.0.0")]
        public MeddelelseURLreferenceCollection __MeddelelseURLreferenceCollection;

        [XmlIgnore()]
        public MeddelelseURLreferenceCollection MeddelelseURLreferenceCollection
        {
            get
            {
                if (__MeddelelseURLreferenceCollection == null) __MeddelelseURLreferenceCollection = new MeddelelseURLreferenceCollection();
                return __MeddelelseURLreferenceCollection;
            }
            set { __MeddelelseURLreferenceCollection = value; }
        }

        public MeddelelseReferenceSamlingType()
        {
        }
    }
}
