/*
 * Holds one XML Tilmelding record in the urn:oio:dkal:1.0.0 namespace: a recipient identity, a
 * content type identifier, a boolean indicator and an event time. As in the other entities, public
 * double-underscore fields carry the XML and XmlIgnore properties wrap them. The boolean and the
 * DateTime each have a Specified flag that decides whether XmlSerializer writes them, and only
 * their setters raise it. The recipient is created on first read, and the constructor seeds the
 * event time without raising its flag.
 */
using System;
using System.ComponentModel;
using System.Xml.Schema;
using System.Xml.Serialization;

namespace PrireRel.NemSMS.DL.Entities
{
    [Serializable()]
    [XmlType(Namespace = "urn:oio:dkal:1.0.0", TypeName = "TilmeldingType")]
    [XmlRoot(Namespace = "urn:oio:dkal:1.0.0", IsNullable = false, ElementName = "Tilmelding")]
    [EditorBrowsable(EditorBrowsableState.Advanced)]
#pragma warning disable CS0618
    public class TilmeldingType
    {
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Type = typeof(SlutbrugerIdentitetType), Form = XmlSchemaForm.Qualified, IsNullable = false, ElementName = "AfsendelseModtager", Namespace = "urn:oio:dkal:1.0.0")]
        public SlutbrugerIdentitetType __AfsendelseModtager;

        [XmlIgnore()]
        public SlutbrugerIdentitetType AfsendelseModtager
        {
            // Reading the property creates an empty recipient, which is then serialized as an
            // AfsendelseModtager element even when no number is set.
            get
            {
                if (__AfsendelseModtager == null) __AfsendelseModtager = new SlutbrugerIdentitetType();
                return __AfsendelseModtager;
            }
            set { __AfsendelseModtager = value; }
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "nonNegativeInteger", IsNullable = false, ElementName = "MeddelelseIndholdstypeIdentifikator", Namespace = "urn:oio:dkal:1.0.0")]
        public string __MeddelelseIndholdstypeIdentifikator;

        [XmlIgnore()]
        public string MeddelelseIndholdstypeIdentifikator
        {
            get { return __MeddelelseIndholdstypeIdentifikator; }
            set { __MeddelelseIndholdstypeIdentifikator = value; }
        }

        /// <summary>
        /// The flag, not the value, controls output, so setting false through the property still
        /// writes "false", while a fresh instance omits the element entirely.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "boolean", IsNullable = false, ElementName = "TilmeldingTilmeldtIndikator", Namespace = "urn:oio:dkal:1.0.0")]
        public bool __TilmeldingTilmeldtIndikator;

        [XmlIgnore()]
        public bool TilmeldingTilmeldtIndikator
        {
            get { return __TilmeldingTilmeldtIndikator; }
            set { __TilmeldingTilmeldtIndikator = value; __TilmeldingTilmeldtIndikatorSpecified = true; }
        }

        [XmlIgnore()]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public bool __TilmeldingTilmeldtIndikatorSpecified;

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "dateTime", IsNullable = false, ElementName = "TilmeldingHaendelseDatoTid", Namespace = "urn:oio:dkal:1.0.0")]
        public DateTime __TilmeldingHaendelseDatoTid;

        [XmlIgnore()]
        public DateTime TilmeldingHaendelseDatoTid
        {
            get { return __TilmeldingHaendelseDatoTid; }
            set { __TilmeldingHaendelseDatoTid = value; __TilmeldingHaendelseDatoTidSpecified = true; }
        }

        /// <summary>
        /// This is a UTC view of the event time, and the setter stores local time. At UTC+1,
        /// assigning 08:00 UTC stores 09:00, and the getter returns 08:00 UTC again.
        /// </summary>
        [XmlIgnore()]
        public DateTime TilmeldingHaendelseDatoTidUtc
        {
            get { return __TilmeldingHaendelseDatoTid.ToUniversalTime(); }
            set { __TilmeldingHaendelseDatoTid = value.ToLocalTime(); __TilmeldingHaendelseDatoTidSpecified = true; }
        }

        [XmlIgnore()]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public bool __TilmeldingHaendelseDatoTidSpecified;

        /// <summary>
        /// DateTime.Now makes the property read as the creation time, but with the Specified flag
        /// still false, that default is not serialized.
        /// </summary>
        public TilmeldingType()
        {
            __TilmeldingHaendelseDatoTid = DateTime.Now;
        }
    }
#pragma warning restore CS0618
}
