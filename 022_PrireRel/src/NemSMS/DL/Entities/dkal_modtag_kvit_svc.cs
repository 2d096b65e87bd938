/*
 * Defines XmlSerializer classes for elements in the urn:oio:dkal:1.0.0 namespace: a
 * MasseforsendelseKvitteringSamling record, an error record, a mobile number and two list
 * containers. Each class keeps its XML mapping on public fields whose names start with two
 * underscores. Same-named properties marked XmlIgnore read and write those fields, so code may use
 * either, but serialization only looks at the fields. Optional value-type members carry a
 * companion Specified flag that their setters turn on. The two containers serialize as a flat run
 * of repeated child elements and forward list operations to a collection created on first access.
 */
namespace PrireRel.NemSMS.DL.Entities
{
    using System;
    using System.ComponentModel;
    using System.Xml.Serialization;
    using System.Collections;
    using System.Xml.Schema;
            
            
    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="MasseforsendelseKvitteringSamlingType", Namespace="urn:oio:dkal:1.0.0")]
    [System.Xml.Serialization.XmlRootAttribute("MasseforsendelseKvitteringSamling", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class MasseforsendelseKvitteringSamlingType
    {
        
        /// <remarks/>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Xml.Serialization.XmlElementAttribute("MasseforsendelseKvitteringSamlingIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="nonNegativeInteger", Namespace="urn:oio:dkal:1.0.0")]
        public string __MasseforsendelseKvitteringSamlingIdentifikator;
        
        /// <remarks/>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Xml.Serialization.XmlElementAttribute("MasseforsendelseKvitteringSamlingURLreference", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="anyURI", Namespace="urn:oio:dkal:1.0.0")]
        public string __MasseforsendelseKvitteringSamlingURLreference;
        
        /// <remarks/>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Xml.Serialization.XmlElementAttribute("SystemIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="nonNegativeInteger", Namespace="urn:oio:dkal:1.0.0")]
        public string __SystemIdentifikator;
        
        /// <remarks/>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Xml.Serialization.XmlElementAttribute("KundeIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="nonNegativeInteger", Namespace="urn:oio:dkal:1.0.0")]
        public string __KundeIdentifikator;
        
        /// <remarks/>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Xml.Serialization.XmlElementAttribute("MasseforsendelseKvitteringSamlingDannetDatoTid", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="dateTime", Namespace="urn:oio:dkal:1.0.0")]
        public System.DateTime __MasseforsendelseKvitteringSamlingDannetDatoTid;

        /// <remarks/>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool __MasseforsendelseKvitteringSamlingDannetDatoTidSpecified;

        /// <remarks/>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Xml.Serialization.XmlElementAttribute("MasseforsendelseKvitteringData", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
        public string __MasseforsendelseKvitteringData;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string MasseforsendelseKvitteringSamlingIdentifikator
        {
            // The serializer writes the field, not this property; with IsNullable=false a null
            // value leaves the element out instead of writing an xsi:nil element. The
            // nonNegativeInteger schema type is held here as plain text, so no numeric conversion
            // happens on either side.
            get
            {
                return this.__MasseforsendelseKvitteringSamlingIdentifikator;
            }
            set
            {
                this.__MasseforsendelseKvitteringSamlingIdentifikator = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string MasseforsendelseKvitteringSamlingURLreference
        {
            // The anyURI value stays a string; nothing here parses or checks it as a Uri.
            get
            {
                return this.__MasseforsendelseKvitteringSamlingURLreference;
            }
            set
            {
                this.__MasseforsendelseKvitteringSamlingURLreference = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string SystemIdentifikator
        {
            get
            {
                return this.__SystemIdentifikator;
            }
            set
            {
                this.__SystemIdentifikator = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string KundeIdentifikator
        {
            // Same pass-through as the other identifier strings: the text is stored and returned
            // exactly as set or read.
            get
            {
                return this.__KundeIdentifikator;
            }
            set
            {
                this.__KundeIdentifikator = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public System.DateTime MasseforsendelseKvitteringSamlingDannetDatoTid
        {
            // Returns DateTime.MinValue when nothing was set or read, so only the Specified flag
            // tells an unset value from a real one.
            get
            {
                return this.__MasseforsendelseKvitteringSamlingDannetDatoTid;
            }
            set
            {
                this.__MasseforsendelseKvitteringSamlingDannetDatoTid = value;
                // XmlSerializer writes the element only while this flag is true and sets it itself
                // when the element is present on input; assigning the field directly leaves the
                // flag unchanged, so the element would be dropped.
                this.__MasseforsendelseKvitteringSamlingDannetDatoTidSpecified = true;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public System.DateTime MasseforsendelseKvitteringSamlingDannetDatoTidUtc {
            // ToUniversalTime treats a value of Unspecified kind as local time before converting
            // it.
            get {
                return this.__MasseforsendelseKvitteringSamlingDannetDatoTid.ToUniversalTime();
            }
            set {
                // On a machine at UTC+1, assigning 12:00 UTC stores 13:00 local and the getter
                // gives 12:00 UTC back; a Local value passes through unchanged, and ToLocalTime
                // treats an Unspecified one as UTC.
                this.__MasseforsendelseKvitteringSamlingDannetDatoTid = value.ToLocalTime();
                this.__MasseforsendelseKvitteringSamlingDannetDatoTidSpecified = true;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string MasseforsendelseKvitteringData
        {
            // The data element is carried as text only; nothing in this class parses its content.
            get
            {
                return this.__MasseforsendelseKvitteringData;
            }
            set
            {
                this.__MasseforsendelseKvitteringData = value;
            }
        }
    }
    
    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="FejlType", Namespace="urn:oio:dkal:1.0.0")]
    [System.Xml.Serialization.XmlRootAttribute("Fejl", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class FejlType
    {
        
        /// <remarks/>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Xml.Serialization.XmlElementAttribute("FejlKode", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="integer", Namespace="urn:oio:dkal:1.0.0")]
        public string __FejlKode;
        
        /// <remarks/>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Xml.Serialization.XmlElementAttribute("FejlTekst", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
        public string __FejlTekst;
        
        /// <remarks/>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Xml.Serialization.XmlElementAttribute("FejlIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
        public string __FejlIdentifikator;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string FejlKode
        {
            // FejlKode has the integer schema type but is stored as text, so the code reaches
            // callers exactly as it was read.
            get
            {
                return this.__FejlKode;
            }
            set
            {
                this.__FejlKode = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string FejlTekst
        {
            get
            {
                return this.__FejlTekst;
            }
            set
            {
                this.__FejlTekst = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string FejlIdentifikator
        {
            get
            {
                return this.__FejlIdentifikator;
            }
            set
            {
                this.__FejlIdentifikator = value;
            }
        }
    }
    
    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="MobilNummerType", Namespace="urn:oio:dkal:1.0.0")]
    [System.Xml.Serialization.XmlRootAttribute("MobilNummer", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class MobilNummerType
    {
        
        /// <remarks/>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Xml.Serialization.XmlAttributeAttribute("aktiv", Form=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType="boolean", Namespace="urn:oio:dkal:1.0.0")]
        public bool __aktiv;

        /// <remarks/>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool __aktivSpecified;
        
        /// <remarks/>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Xml.Serialization.XmlTextAttribute(DataType="string")]
        public string __Value;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool aktiv
        {
            // Maps to an unqualified aktiv attribute on MobilNummer, while Value becomes the
            // element's text, giving output such as <MobilNummer aktiv="true">text</MobilNummer>.
            get
            {
                return this.__aktiv;
            }
            set
            {
                // Without this flag the attribute is omitted even when __aktiv is true; after
                // reading, a false value and a missing attribute look alike except through
                // __aktivSpecified.
                this.__aktiv = value;
                this.__aktivSpecified = true;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string Value
        {
            // XmlText places this string directly inside the MobilNummer element instead of in a
            // child element.
            get
            {
                return this.__Value;
            }
            set
            {
                this.__Value = value;
            }
        }
    }
    
    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="MetadataSamlingType", Namespace="urn:oio:dkal:1.0.0")]
    [System.Xml.Serialization.XmlRootAttribute("MetadataSamling", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class MetadataSamlingType
    {
        
        /// <remarks/>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Xml.Serialization.XmlElementAttribute("Metadata", typeof(MetadataType), IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
        public MetadataCollection __MetadataCollection;
        
        /// <summary>
        /// DispId -4 marks this as the enumerator member for COM clients, and a public
        /// GetEnumerator also lets C# foreach iterate the container directly.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        public IEnumerator GetEnumerator() {
            // Goes through the property, so a container that was never filled enumerates an empty
            // collection instead of failing on null.
            return this.MetadataCollection.GetEnumerator();
        }
        
        /// <summary>
        /// Adding through the container creates the collection first if needed, so a freshly
        /// constructed object accepts items at once.
        /// </summary>
        public MetadataType Add(MetadataType obj) {
            return this.MetadataCollection.Add(obj);
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public MetadataType this[int index]
        {
            get
            {
                return this.MetadataCollection[index];
            }
        }
        
        /// <summary>
        /// On a fresh object this is 0, because the property getter creates an empty collection
        /// before Count is read.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public int Count
        {
            get
            {
                return this.MetadataCollection.Count;
            }
        }
        
        /// <summary>
        /// Empties the existing collection object without replacing it, so references already taken
        /// from MetadataCollection see the change.
        /// </summary>
        public void Clear() {
            this.MetadataCollection.Clear();
        }
        
        /// <summary>
        /// Fetches the item at the index, then removes it by value through
        /// MetadataCollection.Remove and hands the removed item back to the caller.
        /// </summary>
        public MetadataType Remove(int index) {
            MetadataType removedObject = this.MetadataCollection[index];
            this.MetadataCollection.Remove(removedObject);
            return removedObject;
        }
        
        /// <summary>
        /// Calls Remove through the ArrayList type, so any object may be passed, not only a
        /// MetadataType.
        /// </summary>
        public void Remove(object obj) {
            ((System.Collections.ArrayList)(this.MetadataCollection)).Remove(obj);
        }
        
        /// <summary>
        /// Serialization uses the field, whose XmlElement with typeof(MetadataType) writes each
        /// item as its own Metadata element directly under MetadataSamling, with no wrapper
        /// element.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public MetadataCollection MetadataCollection
        {
            get
            {
                // A collection that is null, whether never created or set to null, is replaced by
                // a new empty one on the next read.
                if ((this.__MetadataCollection == null))
                    this.__MetadataCollection = new MetadataCollection();
                return this.__MetadataCollection;
            }
            // Installs the given collection as is, so the container and the caller share the same
            // list object.
            set
            {
                this.__MetadataCollection = value;
            }
        }
    }
    
    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="SlutbrugerSamlingType", Namespace="urn:oio:dkal:1.0.0")]
    [System.Xml.Serialization.XmlRootAttribute("SlutbrugerSamling", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class SlutbrugerSamlingType
    {
        
        /// <remarks/>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.Xml.Serialization.XmlElementAttribute("Slutbruger", typeof(SlutbrugerType), IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
        public SlutbrugerCollection __SlutbrugerCollection;
        
        /// <summary>
        /// Same COM enumerator marking and foreach support as the metadata container, over
        /// SlutbrugerType items.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        public IEnumerator GetEnumerator() {
            return this.SlutbrugerCollection.GetEnumerator();
        }
        
        /// <summary>
        /// Add, the indexer, Count and Clear all reach the list through the lazy
        /// SlutbrugerCollection property and never see null.
        /// </summary>
        public SlutbrugerType Add(SlutbrugerType obj) {
            return this.SlutbrugerCollection.Add(obj);
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public SlutbrugerType this[int index]
        {
            get
            {
                return this.SlutbrugerCollection[index];
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public int Count
        {
            get
            {
                return this.SlutbrugerCollection.Count;
            }
        }
        
        public void Clear() {
            this.SlutbrugerCollection.Clear();
        }
        
        /// <summary>
        /// Looks up the item by index first, then removes it by value and returns it.
        /// </summary>
        public SlutbrugerType Remove(int index) {
            SlutbrugerType removedObject = this.SlutbrugerCollection[index];
            this.SlutbrugerCollection.Remove(removedObject);
            return removedObject;
        }
        
        /// <summary>
        /// Accepts any object through the ArrayList cast, like the metadata container's overload.
        /// </summary>
        public void Remove(object obj) {
            ((System.Collections.ArrayList)(this.SlutbrugerCollection)).Remove(obj);
        }
        
        /// <summary>
        /// The field is what gets serialized: each entry becomes a separate Slutbruger element
        /// directly under SlutbrugerSamling.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public SlutbrugerCollection SlutbrugerCollection
        {
            get
            {
                // Created on first read, so Count is 0 and enumeration is empty until something is
                // added.
                if ((this.__SlutbrugerCollection == null))
                    this.__SlutbrugerCollection = new SlutbrugerCollection();
                return this.__SlutbrugerCollection;
            }
            // Null is accepted here; the next read replaces it with an empty collection.
            set
            {
                this.__SlutbrugerCollection = value;
            }
        }
    }
}
