/*
 * Defines XML-serializable entity classes in the urn:oio:dkal:1.0.0 namespace: typed list wrappers
 * over ArrayList, two holder types that each wrap one repeated element list, and one record type
 * describing a sent message. The record and holder types keep their serialized state in public
 * double-underscore fields, which XmlSerializer reads and writes. Same-named properties marked
 * XmlIgnore give code access to those fields, create nested objects on first read, and set the
 * companion Specified flags. The typed collections only cast between their element type and object
 * around the inherited ArrayList members, so storage, growth and bounds checks come from
 * ArrayList.
 */
namespace PrireRel.NemSMS.DL.Entities
{
    using System;
    using System.ComponentModel;
    using System.Xml.Serialization;
    
    /// <remarks/>
    [System.Serializable()]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class GruppetilmeldingCollection : System.Collections.ArrayList {
        /// <remarks/>
        public GruppetilmeldingType Add(GruppetilmeldingType obj) {
            // The cast to object binds this call to the inherited ArrayList.Add(object) rather
            // than back to this overload, and the index that ArrayList.Add returns is discarded.
            this.Add(((object)(obj)));
            // Returning the argument instead of its position lets a caller add an element and keep
            // using it in one expression.
            return obj;
        }

        /// <remarks/>
        public GruppetilmeldingType Add() {
            // Builds a default element, appends it through the typed Add above and returns what
            // was appended, so callers can fill it in after adding.
            return this.Add(new GruppetilmeldingType());
        }

        /// <remarks/>
        public void Insert(int index, GruppetilmeldingType obj) {
            // The cast selects ArrayList.Insert(int, object); an index equal to Count appends, and
            // one below 0 or above Count throws ArgumentOutOfRangeException.
            this.Insert(index, ((object)(obj)));
        }

        /// <remarks/>
        public void Remove(GruppetilmeldingType obj) {
            // ArrayList.Remove takes out only the first element equal to obj and does nothing when
            // there is none, so removing an absent element raises no error.
            this.Remove(((object)(obj)));
        }

        /// <remarks/>
        public new GruppetilmeldingType this[int index] {
            // The new modifier hides the object indexer, so code holding this type gets typed
            // elements, while code holding it as ArrayList still gets object.
            get {
                // The inherited ArrayList members accept any object, so this cast throws
                // InvalidCastException if an element of another type was stored through them.
                return ((GruppetilmeldingType)(base[index]));
            }
            set {
                // No cast is needed on write because the value converts to object implicitly; an
                // index outside 0 to Count-1 throws ArgumentOutOfRangeException.
                base[index] = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="BilagSamlingType", Namespace="urn:oio:dkal:1.0.0")]
    [System.Xml.Serialization.XmlRootAttribute(ElementName="BilagSamling", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class BilagSamlingType {
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Type=typeof(string), ElementName="BilagIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public BilagIdentifikatorCollection __BilagIdentifikatorCollection;
        
        /// <remarks/>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        public System.Collections.IEnumerator GetEnumerator() {
            // Going through the property means a new instance yields an empty enumeration instead
            // of a null reference; DispId -4 marks this as the COM enumerator member.
            return this.BilagIdentifikatorCollection.GetEnumerator();
        }
        
        /// <remarks/>
        public string Add(string obj) {
            // Appends to the lazily created list and returns the same string.
            return this.BilagIdentifikatorCollection.Add(obj);
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public string this[int index] {
            get {
                // Read-only at this level; replacing an element has to go through
                // BilagIdentifikatorCollection.
                return this.BilagIdentifikatorCollection[index];
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public int Count {
            get {
                // On a new instance, reading Count creates the empty list as a side effect and
                // returns 0.
                return this.BilagIdentifikatorCollection.Count;
            }
        }
        
        /// <remarks/>
        public void Clear() {
            // Empties the existing list object rather than replacing it, so anyone holding a
            // reference to BilagIdentifikatorCollection sees the cleared list.
            this.BilagIdentifikatorCollection.Clear();
        }
        
        /// <remarks/>
        public string Remove(int index) {
            // The string is read first, so an index outside 0 to Count-1 throws
            // ArgumentOutOfRangeException before anything is removed.
            string c = this.BilagIdentifikatorCollection[index];
            // Removal is by value: ArrayList.Remove drops the first element that string equality
            // matches with c.
            this.BilagIdentifikatorCollection.Remove(c);
            // The caller gets back the identifier that was read at index.
            return c;
        }
        
        /// <remarks/>
        public void Remove(object obj) {
            ((System.Collections.ArrayList)(this.BilagIdentifikatorCollection)).Remove(obj);
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public BilagIdentifikatorCollection BilagIdentifikatorCollection {
            get {
                // Creating the list on first read keeps every member above free of null checks;
                // XmlSerializer writes each item of the backing field as its own
                // BilagIdentifikator element, with no wrapper element, because the field carries
                // XmlElement and not XmlArray.
                if ((this.__BilagIdentifikatorCollection == null)) {
                    this.__BilagIdentifikatorCollection = new BilagIdentifikatorCollection();
                }
                return this.__BilagIdentifikatorCollection;
            }
            set {
                // Null is accepted here, and the next read replaces it with a new empty list.
                this.__BilagIdentifikatorCollection = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class BilagIdentifikatorCollection : System.Collections.ArrayList {
        /// <remarks/>
        public string Add(string obj) {
            // The object cast picks ArrayList.Add(object); a null string is stored as a null
            // entry.
            this.Add(((object)(obj)));
            return obj;
        }

        /// <remarks/>
        public void Insert(int index, string obj) {
            // Positions from 0 to Count are valid; Count appends at the end.
            this.Insert(index, ((object)(obj)));
        }

        /// <remarks/>
        public void Remove(string obj) {
            // Matches by string equality, so any entry with the same text is removed, not only the
            // same instance; only the first such entry goes.
            this.Remove(((object)(obj)));
        }

        /// <remarks/>
        public new string this[int index] {
            get {
                // A string cast on an element that went in as another type through ArrayList
                // throws InvalidCastException.
                return ((string)(base[index]));
            }
            set {
                base[index] = value;
            }
        }
    }

    /// <remarks/>
    [System.Serializable()]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class SlutbrugerDelSamlingURLreferenceCollection : System.Collections.ArrayList {
        /// <remarks/>
        public string Add(string obj) {
            // Same wrapping as the other string lists: store as object and return the argument so
            // the caller can chain.
            this.Add(((object)(obj)));
            return obj;
        }

        /// <remarks/>
        public void Insert(int index, string obj) {
            // Shifts the element at index and every element after it one position up.
            this.Insert(index, ((object)(obj)));
        }

        /// <remarks/>
        public void Remove(string obj) {
            // Absent values are ignored, and only the first equal entry is removed.
            this.Remove(((object)(obj)));
        }

        /// <remarks/>
        public new string this[int index] {
            get {
                // Entries come back as string; a null entry comes back as null.
                return ((string)(base[index]));
            }
            set {
                // Out-of-range writes throw ArgumentOutOfRangeException from ArrayList.
                base[index] = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class SlutbrugerCollection : System.Collections.ArrayList {
        /// <remarks/>
        public SlutbrugerType Add(SlutbrugerType obj) {
            // Adds through ArrayList.Add(object) and returns the element instead of its index.
            this.Add(((object)(obj)));
            return obj;
        }

        /// <remarks/>
        public SlutbrugerType Add() {
            // Constructs a default SlutbrugerType so the caller can set its fields after it is
            // already in the list.
            return this.Add(new SlutbrugerType());
        }

        /// <remarks/>
        public void Insert(int index, SlutbrugerType obj) {
            // An index above Count throws ArgumentOutOfRangeException.
            this.Insert(index, ((object)(obj)));
        }

        /// <remarks/>
        public void Remove(SlutbrugerType obj) {
            // ArrayList.Remove locates the element through its Equals method and removes only the
            // first match.
            this.Remove(((object)(obj)));
        }

        /// <remarks/>
        public new SlutbrugerType this[int index] {
            get {
                // The cast fails if something other than a SlutbrugerType was stored through the
                // untyped ArrayList members.
                return ((SlutbrugerType)(base[index]));
            }
            set {
                // Writes through the base indexer without a type check, so any value convertible
                // to object is accepted.
                base[index] = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="AfsendelseOversigtType", Namespace="urn:oio:dkal:1.0.0")]
    [System.Xml.Serialization.XmlRootAttribute(ElementName="AfsendelseOversigt", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class AfsendelseOversigtType
    {
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(ElementName = "AfsendelseURLreference", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "anyURI", Namespace = "urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __AfsendelseURLreference;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(ElementName="MeddelelseIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __MeddelelseIdentifikator;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(ElementName="AfsendelseTilstandNavn", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public AfsendelseTilstandNavnType __AfsendelseTilstandNavn;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public bool __AfsendelseTilstandNavnSpecified;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(ElementName="AfsendelseDatoTid", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="dateTime", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.DateTime __AfsendelseDatoTid;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public bool __AfsendelseDatoTidSpecified;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Type=typeof(SlutbrugerIdentitetType), ElementName="AfsendelseModtager", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public SlutbrugerIdentitetType __AfsendelseModtager;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(ElementName="MeddelelseTypeNavn", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public MeddelelseTypeNavnType __MeddelelseTypeNavn;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public bool __MeddelelseTypeNavnSpecified;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(ElementName="MeddelelseIndholdstypeIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="nonNegativeInteger", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __MeddelelseIndholdstypeIdentifikator;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(ElementName="MeddelelseServicebeskedTekst", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __MeddelelseServicebeskedTekst;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(ElementName="MeddelelseTitelTekst", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __MeddelelseTitelTekst;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(ElementName="MeddelelseTidsfristDato", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="date", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.DateTime __MeddelelseTidsfristDato;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public bool __MeddelelseTidsfristDatoSpecified;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(ElementName="VedhaeftningSamlingKvantitet", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="nonNegativeInteger", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __VedhaeftningSamlingKvantitet;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public string AfsendelseURLreference {
            get {
                // Strings need no Specified flag: with IsNullable=false on the field, a null value
                // leaves the AfsendelseURLreference element out of the XML.
                return this.__AfsendelseURLreference;
            }
            set {
                // Stored as given; no URI format check is made here.
                this.__AfsendelseURLreference = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public string MeddelelseIdentifikator {
            get {
                // Null leaves the MeddelelseIdentifikator element out of the output.
                return this.__MeddelelseIdentifikator;
            }
            set {
                this.__MeddelelseIdentifikator = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public AfsendelseTilstandNavnType AfsendelseTilstandNavn {
            get {
                // If the parsed XML had no such element, the flag stays false and this returns the
                // enum's default value.
                return this.__AfsendelseTilstandNavn;
            }
            set {
                this.__AfsendelseTilstandNavn = value;
                // The setter also raises the Specified flag, which XmlSerializer reads to decide
                // whether to write this enum element at all. Because an enum cannot be null, the
                // flag is the only way to omit it. Assigning the field directly skips the flag,
                // and the element stays unwritten.
                this.__AfsendelseTilstandNavnSpecified = true;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public System.DateTime AfsendelseDatoTid {
            get {
                // Returns the stored value whatever its Kind; the constructor's default is the
                // local time at construction.
                return this.__AfsendelseDatoTid;
            }
            set {
                this.__AfsendelseDatoTid = value;
                // Marks the timestamp for output; until a setter runs, the value set in the
                // constructor is not written, because the flag is still false.
                this.__AfsendelseDatoTidSpecified = true;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public System.DateTime AfsendelseDatoTidUtc {
            get {
                // Converts on read: a Local value of 12:00 on a machine at UTC+1 comes back as
                // 11:00; ToUniversalTime treats a value of Kind Unspecified as local.
                return this.__AfsendelseDatoTid.ToUniversalTime();
            }
            set {
                // Stores local time: setting 10:00 UTC on a machine at UTC+2 stores 12:00 Local,
                // and the getter above gives back 10:00. ToLocalTime treats a value of Kind
                // Unspecified as UTC.
                this.__AfsendelseDatoTid = value.ToLocalTime();
                this.__AfsendelseDatoTidSpecified = true;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public SlutbrugerIdentitetType AfsendelseModtager {
            get {
                // Even a read-only access creates and keeps an empty recipient, leaving a non-null
                // field that XmlSerializer will then write as an AfsendelseModtager element.
                if ((this.__AfsendelseModtager == null)) {
                    this.__AfsendelseModtager = new SlutbrugerIdentitetType();
                }
                return this.__AfsendelseModtager;
            }
            set {
                // Null is accepted, and the next read replaces it with a new empty object.
                this.__AfsendelseModtager = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public MeddelelseTypeNavnType MeddelelseTypeNavn {
            get {
                // Returns the enum default when nothing was set or parsed; check the Specified
                // flag to tell the two apart.
                return this.__MeddelelseTypeNavn;
            }
            set {
                this.__MeddelelseTypeNavn = value;
                // As with AfsendelseTilstandNavn, only this setter makes the element appear in the
                // output.
                this.__MeddelelseTypeNavnSpecified = true;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public string MeddelelseIndholdstypeIdentifikator {
            get {
                // The nonNegativeInteger value is kept as text, so no range or digit check happens
                // when it is assigned.
                return this.__MeddelelseIndholdstypeIdentifikator;
            }
            set {
                this.__MeddelelseIndholdstypeIdentifikator = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public string MeddelelseServicebeskedTekst {
            get {
                return this.__MeddelelseServicebeskedTekst;
            }
            set {
                // A null value omits MeddelelseServicebeskedTekst from the XML; an empty string
                // still writes an empty element.
                this.__MeddelelseServicebeskedTekst = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public string MeddelelseTitelTekst {
            get {
                return this.__MeddelelseTitelTekst;
            }
            set {
                // A null value omits the MeddelelseTitelTekst element.
                this.__MeddelelseTitelTekst = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public System.DateTime MeddelelseTidsfristDato {
            get {
                return this.__MeddelelseTidsfristDato;
            }
            set {
                this.__MeddelelseTidsfristDato = value;
                // The field's XML data type is date, so only the date part is written, and any
                // time of day set here is dropped from the output.
                this.__MeddelelseTidsfristDatoSpecified = true;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public System.DateTime MeddelelseTidsfristDatoUtc {
            get {
                // The conversion applies to the full stored value, including its time of day, even
                // though only the date is serialized.
                return this.__MeddelelseTidsfristDato.ToUniversalTime();
            }
            set {
                // The day that gets written can move: on a machine at UTC+2, 23:30 UTC becomes
                // 01:30 Local on the next day, and that later date is what the XML holds.
                this.__MeddelelseTidsfristDato = value.ToLocalTime();
                this.__MeddelelseTidsfristDatoSpecified = true;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public string VedhaeftningSamlingKvantitet {
            get {
                return this.__VedhaeftningSamlingKvantitet;
            }
            set {
                // Kept as text, like MeddelelseIndholdstypeIdentifikator; this class does not
                // compute it from any list.
                this.__VedhaeftningSamlingKvantitet = value;
            }
        }

        /// <remarks/>
        public AfsendelseOversigtType() {
            // Both timestamps start at the current local time, but their Specified flags stay
            // false, so a new instance serialized without using the setters omits both elements.
            this.__AfsendelseDatoTid = System.DateTime.Now;
            this.__MeddelelseTidsfristDato = System.DateTime.Now;
        }
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class AfsendelseOversigtCollection : System.Collections.ArrayList {
        /// <remarks/>
        public AfsendelseOversigtType Add(AfsendelseOversigtType obj) {
            // The returned reference is the same one now held by the list.
            this.Add(((object)(obj)));
            return obj;
        }

        /// <remarks/>
        public AfsendelseOversigtType Add() {
            // The new record's dates hold the current time, but its Specified flags are false, so
            // it serializes without dates until they are set through the properties.
            return this.Add(new AfsendelseOversigtType());
        }

        /// <remarks/>
        public void Insert(int index, AfsendelseOversigtType obj) {
            // Index Count appends; anything outside 0 to Count throws.
            this.Insert(index, ((object)(obj)));
        }

        /// <remarks/>
        public void Remove(AfsendelseOversigtType obj) {
            // Matching uses AfsendelseOversigtType.Equals, and only the first match is removed.
            this.Remove(((object)(obj)));
        }

        /// <remarks/>
        public new AfsendelseOversigtType this[int index] {
            get {
                // Typed read over the base object indexer.
                return ((AfsendelseOversigtType)(base[index]));
            }
            set {
                base[index] = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class MetadataCollection : System.Collections.ArrayList {
        /// <remarks/>
        public MetadataType Add(MetadataType obj) {
            // Wraps ArrayList.Add(object) and returns the element that was added.
            this.Add(((object)(obj)));
            return obj;
        }

        /// <remarks/>
        public MetadataType Add() {
            // Appends a default MetadataType and returns it for filling in.
            return this.Add(new MetadataType());
        }

        /// <remarks/>
        public void Insert(int index, MetadataType obj) {
            // Later elements move up one position.
            this.Insert(index, ((object)(obj)));
        }

        /// <remarks/>
        public void Remove(MetadataType obj) {
            // Silently does nothing when obj is not in the list.
            this.Remove(((object)(obj)));
        }

        /// <remarks/>
        public new MetadataType this[int index] {
            get {
                // InvalidCastException if a non-MetadataType entry was stored through the base
                // members.
                return ((MetadataType)(base[index]));
            }
            set {
                base[index] = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class MeddelelseOversigtCollection : System.Collections.ArrayList {
        /// <remarks/>
        public MeddelelseOversigtType Add(MeddelelseOversigtType obj) {
            // The cast avoids recursion into this overload and binds to ArrayList.Add(object).
            this.Add(((object)(obj)));
            return obj;
        }

        /// <remarks/>
        public MeddelelseOversigtType Add() {
            // Appends a default MeddelelseOversigtType.
            return this.Add(new MeddelelseOversigtType());
        }

        /// <remarks/>
        public void Insert(int index, MeddelelseOversigtType obj) {
            this.Insert(index, ((object)(obj)));
        }

        /// <remarks/>
        public void Remove(MeddelelseOversigtType obj) {
            // Removes only the first element that Equals matches.
            this.Remove(((object)(obj)));
        }

        /// <remarks/>
        public new MeddelelseOversigtType this[int index] {
            get {
                // Typed view of the base indexer; out-of-range reads throw
                // ArgumentOutOfRangeException.
                return ((MeddelelseOversigtType)(base[index]));
            }
            set {
                base[index] = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class TilmeldingDelSamlingIdentifikatorCollection : System.Collections.ArrayList {
        /// <remarks/>
        public string Add(string obj) {
            // Stores the identifier as object; duplicates are allowed because ArrayList does no
            // uniqueness check.
            this.Add(((object)(obj)));
            return obj;
        }

        /// <remarks/>
        public void Insert(int index, string obj) {
            // Inserting at Count is the same as appending.
            this.Insert(index, ((object)(obj)));
        }

        /// <remarks/>
        public void Remove(string obj) {
            // String equality decides the match, so equal text from another instance is removed
            // too.
            this.Remove(((object)(obj)));
        }

        /// <remarks/>
        public new string this[int index] {
            get {
                // Cast back from object to string.
                return ((string)(base[index]));
            }
            set {
                base[index] = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class AfsendelseCollection : System.Collections.ArrayList {
        /// <remarks/>
        public AfsendelseType Add(AfsendelseType obj) {
            // Returns the element so the caller can go on setting it.
            this.Add(((object)(obj)));
            return obj;
        }

        /// <remarks/>
        public AfsendelseType Add() {
            // Appends a default AfsendelseType and returns it.
            return this.Add(new AfsendelseType());
        }

        /// <remarks/>
        public void Insert(int index, AfsendelseType obj) {
            this.Insert(index, ((object)(obj)));
        }

        /// <remarks/>
        public void Remove(AfsendelseType obj) {
            // ArrayList.Remove does nothing when no element is equal.
            this.Remove(((object)(obj)));
        }

        /// <remarks/>
        public new AfsendelseType this[int index] {
            get {
                // Fails with InvalidCastException on an entry stored as another type.
                return ((AfsendelseType)(base[index]));
            }
            set {
                base[index] = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="VedhaeftningSamlingType", Namespace="urn:oio:dkal:1.0.0")]
    [System.Xml.Serialization.XmlRootAttribute(ElementName="VedhaeftningSamling", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class VedhaeftningSamlingType {
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Type=typeof(VedhaeftningType), ElementName="Vedhaeftning", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public VedhaeftningCollection __VedhaeftningCollection;
        
        /// <remarks/>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        public System.Collections.IEnumerator GetEnumerator() {
            // Same lazy access as BilagSamlingType: an empty enumeration on a new instance, and
            // DispId -4 for COM enumeration.
            return this.VedhaeftningCollection.GetEnumerator();
        }
        
        /// <remarks/>
        public VedhaeftningType Add(VedhaeftningType obj) {
            // Delegates to VedhaeftningCollection.Add, which returns the element rather than an
            // index.
            return this.VedhaeftningCollection.Add(obj);
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public VedhaeftningType this[int index] {
            get {
                // Read-only at this level; writes go through VedhaeftningCollection.
                return this.VedhaeftningCollection[index];
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public int Count {
            get {
                // On a new instance, reading Count creates the empty list and returns 0.
                return this.VedhaeftningCollection.Count;
            }
        }
        
        /// <remarks/>
        public void Clear() {
            // Empties the existing list object rather than replacing it.
            this.VedhaeftningCollection.Clear();
        }
        
        /// <remarks/>
        public VedhaeftningType Remove(int index) {
            // An invalid index throws here, before any removal.
            VedhaeftningType c = this.VedhaeftningCollection[index];
            // Removal is by value: ArrayList.Remove drops the first element that
            // VedhaeftningType's Equals matches with c.
            this.VedhaeftningCollection.Remove(c);
            // Returns the attachment that was read at index.
            return c;
        }
        
        /// <remarks/>
        public void Remove(object obj) {
            ((System.Collections.ArrayList)(this.VedhaeftningCollection)).Remove(obj);
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnore()]
        public VedhaeftningCollection VedhaeftningCollection {
            get {
                // Each item of the backing field is written as its own Vedhaeftning element
                // without a wrapper, and creating the list on first read keeps the members above
                // from seeing null.
                if ((this.__VedhaeftningCollection == null)) {
                    this.__VedhaeftningCollection = new VedhaeftningCollection();
                }
                return this.__VedhaeftningCollection;
            }
            set {
                // A null assignment is replaced by a new empty list on the next read.
                this.__VedhaeftningCollection = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class VedhaeftningCollection : System.Collections.ArrayList {
        /// <remarks/>
        public VedhaeftningType Add(VedhaeftningType obj) {
            // Binds to ArrayList.Add(object) through the cast and returns obj.
            this.Add(((object)(obj)));
            return obj;
        }

        /// <remarks/>
        public VedhaeftningType Add() {
            // Appends a default VedhaeftningType for the caller to fill in.
            return this.Add(new VedhaeftningType());
        }

        /// <remarks/>
        public void Insert(int index, VedhaeftningType obj) {
            this.Insert(index, ((object)(obj)));
        }

        /// <remarks/>
        public void Remove(VedhaeftningType obj) {
            // Only the first equal element is removed, and a missing one is ignored.
            this.Remove(((object)(obj)));
        }

        /// <remarks/>
        public new VedhaeftningType this[int index] {
            get {
                // Casting fails if a foreign type was added through ArrayList.
                return ((VedhaeftningType)(base[index]));
            }
            set {
                base[index] = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class EpostVedhaeftningCollection : System.Collections.ArrayList {
        /// <remarks/>
        public EpostVedhaeftningType Add(EpostVedhaeftningType obj) {
            // Returns the attachment itself, not its position in the list.
            this.Add(((object)(obj)));
            return obj;
        }

        /// <remarks/>
        public EpostVedhaeftningType Add() {
            // Creates, appends and returns a default EpostVedhaeftningType.
            return this.Add(new EpostVedhaeftningType());
        }

        /// <remarks/>
        public void Insert(int index, EpostVedhaeftningType obj) {
            // An index outside 0 to Count throws ArgumentOutOfRangeException.
            this.Insert(index, ((object)(obj)));
        }

        /// <remarks/>
        public void Remove(EpostVedhaeftningType obj) {
            this.Remove(((object)(obj)));
        }

        /// <remarks/>
        public new EpostVedhaeftningType this[int index] {
            get {
                // Typed read; throws on an entry of another type.
                return ((EpostVedhaeftningType)(base[index]));
            }
            set {
                base[index] = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class SlutbrugerDelSamlingIdentifikatorCollection : System.Collections.ArrayList {
        /// <remarks/>
        public string Add(string obj) {
            // Null and duplicate strings are both stored as given.
            this.Add(((object)(obj)));
            return obj;
        }

        /// <remarks/>
        public void Insert(int index, string obj) {
            this.Insert(index, ((object)(obj)));
        }

        /// <remarks/>
        public void Remove(string obj) {
            // Removes the first entry whose text is equal to obj.
            this.Remove(((object)(obj)));
        }

        /// <remarks/>
        public new string this[int index] {
            get {
                // Cast back to string from the stored object.
                return ((string)(base[index]));
            }
            set {
                base[index] = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class MeddelelseIdentifikatorCollection : System.Collections.ArrayList {
        /// <remarks/>
        public string Add(string obj) {
            // Same string-list pattern: store as object, return the argument.
            this.Add(((object)(obj)));
            return obj;
        }

        /// <remarks/>
        public void Insert(int index, string obj) {
            this.Insert(index, ((object)(obj)));
        }

        /// <remarks/>
        public void Remove(string obj) {
            // Nothing happens when the identifier is not present.
            this.Remove(((object)(obj)));
        }

        /// <remarks/>
        public new string this[int index] {
            get {
                // An out-of-range index throws ArgumentOutOfRangeException.
                return ((string)(base[index]));
            }
            set {
                base[index] = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class TilmeldingCollection : System.Collections.ArrayList {
        /// <remarks/>
        public TilmeldingType Add(TilmeldingType obj) {
            // The cast makes ArrayList.Add(object) do the storing, and the element comes back to
            // the caller.
            this.Add(((object)(obj)));
            return obj;
        }

        /// <remarks/>
        public TilmeldingType Add() {
            // Appends a default TilmeldingType and returns it.
            return this.Add(new TilmeldingType());
        }

        /// <remarks/>
        public void Insert(int index, TilmeldingType obj) {
            this.Insert(index, ((object)(obj)));
        }

        /// <remarks/>
        public void Remove(TilmeldingType obj) {
            // First match by Equals only; absent elements are ignored.
            this.Remove(((object)(obj)));
        }

        /// <remarks/>
        public new TilmeldingType this[int index] {
            get {
                // InvalidCastException if a non-TilmeldingType entry was stored through the base
                // class.
                return ((TilmeldingType)(base[index]));
            }
            set {
                // Writes go to the base indexer with no type check.
                base[index] = value;
            }
        }
    }
}
