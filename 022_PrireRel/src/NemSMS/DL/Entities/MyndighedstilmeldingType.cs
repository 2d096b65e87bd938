/*
 * Describes one Myndighedstilmelding as XML: a CVR identifier string and four boolean indicators.
 * Each boolean pairs a value field with a Specified flag that XmlSerializer finds by naming
 * convention. An indicator that was never set is therefore left out of the XML rather than written
 * as false. The properties are the entry point, because their setters raise the flag, while
 * writing a value field directly leaves its flag unchanged. On deserialization the serializer sets
 * a flag to true when its element is present.
 */
using System;
using System.Xml.Serialization;

namespace PrireRel.NemSMS.DL.Entities
{
  [System.SerializableAttribute()]
  [System.Xml.Serialization.XmlTypeAttribute(TypeName = "MyndighedstilmeldingType", Namespace = "urn:oio:dkal:1.0.0")]
  [System.Xml.Serialization.XmlRootAttribute(ElementName = "Myndighedstilmelding", Namespace = "urn:oio:dkal:1.0.0", IsNullable = false)]
  [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
  public class MyndighedstilmeldingType
  {
    /// <summary>
    /// There is no Specified flag here, so the element appears whenever the string is non-null.
    /// </summary>
    [System.Xml.Serialization.XmlElement(ElementName = "MyndighedCVRnummerIdentifikator", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "string", Namespace = "urn:oio:dkal:1.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public string __MyndighedCVRnummerIdentifikator;
    [System.Xml.Serialization.XmlIgnore]
    public string MyndighedCVRnummerIdentifikator
    {
      get
      {
        return this.__MyndighedCVRnummerIdentifikator;
      }
      set { this.__MyndighedCVRnummerIdentifikator = value; }
    }

    [System.Xml.Serialization.XmlElement(ElementName = "MyndighedTilmeldtIndikator", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "boolean", Namespace = "urn:oio:dkal:1.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public bool __MyndighedTilmeldtIndikator;
    /// <summary>
    /// This is false by default, so a fresh instance serializes without MyndighedTilmeldtIndikator.
    /// The serializer sets it true when reading XML that contains the element.
    /// </summary>
    [System.Xml.Serialization.XmlIgnore]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public bool __MyndighedTilmeldtIndikatorSpecified;
    [System.Xml.Serialization.XmlIgnore]
    public bool MyndighedTilmeldtIndikator
    {
      get
      {
        return this.__MyndighedTilmeldtIndikator;
      }
      // The setter raises the flag even when the value is false. For example, setting false on a
      // new instance makes the serializer write the element with false instead of omitting it.
      set
      {
        this.__MyndighedTilmeldtIndikator = value;
        __MyndighedTilmeldtIndikatorSpecified = true;
      }
    }

    [System.Xml.Serialization.XmlElement(ElementName = "AlleMyndighederTilmeldtIndikator", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "boolean", Namespace = "urn:oio:dkal:1.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public bool __AlleMyndighederTilmeldtIndikator;
    /// <summary>
    /// Uses the same pairing: the default false keeps AlleMyndighederTilmeldtIndikator out of the
    /// output until the property setter runs.
    /// </summary>
    [System.Xml.Serialization.XmlIgnore]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public bool __AlleMyndighederTilmeldtIndikatorSpecified;
    [System.Xml.Serialization.XmlIgnore]
    public bool AlleMyndighederTilmeldtIndikator
    {
      get
      {
        return this.__AlleMyndighederTilmeldtIndikator;
      }
      set
      {
        this.__AlleMyndighederTilmeldtIndikator = value;
        __AlleMyndighederTilmeldtIndikatorSpecified = true;
      }
    }

    [System.Xml.Serialization.XmlElement(ElementName = "AdviseringSMSindikator", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "boolean", Namespace = "urn:oio:dkal:1.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public bool __AdviseringSMSindikator;
    /// <summary>
    /// AdviseringSMSindikator is omitted from the output until its setter has run or
    /// deserialization has found the element.
    /// </summary>
    [System.Xml.Serialization.XmlIgnore]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public bool __AdviseringSMSindikatorSpecified;
    [System.Xml.Serialization.XmlIgnore]
    public bool AdviseringSMSindikator
    {
      get
      {
        return this.__AdviseringSMSindikator;
      }
      set
      {
        this.__AdviseringSMSindikator = value;
        __AdviseringSMSindikatorSpecified = true;
      }
    }

    [System.Xml.Serialization.XmlElement(ElementName = "AdviseringEmailIndikator", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "boolean", Namespace = "urn:oio:dkal:1.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public bool __AdviseringEmailIndikator;
    /// <summary>
    /// Controls AdviseringEmailIndikator the same way. Clearing this flag after a set hides the
    /// element, even though the value field keeps its content.
    /// </summary>
    [System.Xml.Serialization.XmlIgnore]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public bool __AdviseringEmailIndikatorSpecified;
    [System.Xml.Serialization.XmlIgnore]
    public bool AdviseringEmailIndikator
    {
      get
      {
        return this.__AdviseringEmailIndikator;
      }
      // Later sets leave the flag true; only a direct assignment to the flag field clears it.
      set
      {
        this.__AdviseringEmailIndikator = value;
        __AdviseringEmailIndikatorSpecified = true;
      }
    }

    public MyndighedstilmeldingType()
    {
    }
  }
}
