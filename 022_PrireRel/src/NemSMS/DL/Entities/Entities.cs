/*
 * Defines enumerations that XmlSerializer reads and writes as the exact text in each member's
 * XmlEnum attribute. A Declarations struct holds a constant schema identifier string.
 */
namespace PrireRel.NemSMS.DL.Entities {
    [System.SerializableAttribute()]
    public enum SlutbrugerDKALstatusKodeType {
        
        /// <summary>
        /// C# identifiers cannot start with a digit, so this member is named _0 while its attribute
        /// keeps the XML text "0". Renaming the member leaves the serialized value unchanged.
        /// </summary>
        [System.Xml.Serialization.XmlEnumAttribute("0")]
        _0,
        
        [System.Xml.Serialization.XmlEnumAttribute("1")]
        _1,
        
        [System.Xml.Serialization.XmlEnumAttribute("2")]
        _2,
    }
    
    [System.SerializableAttribute()]
    public enum SlutbrugerEboksStatusKodeType {
        
        [System.Xml.Serialization.XmlEnumAttribute("0")]
        _0,
        
        [System.Xml.Serialization.XmlEnumAttribute("1")]
        _1,
    }
    
    [System.SerializableAttribute()]
    public enum MeddelelseTypeNavnType {
        
        /// <summary>
        /// The attribute fixes the XML text, so renaming this member does not change the documents
        /// it reads or writes.
        /// </summary>
        [System.Xml.Serialization.XmlEnumAttribute("meddelelse")]
        meddelelse,
        
        [System.Xml.Serialization.XmlEnumAttribute("serviceBesked")]
        serviceBesked,
    }
    
    [System.SerializableAttribute()]
    public enum MeddelelseSvarTypeNavnType {
        
        [System.Xml.Serialization.XmlEnumAttribute("angivet")]
        angivet,
        
        [System.Xml.Serialization.XmlEnumAttribute("ikkeMuligt")]
        ikkeMuligt,
        
        [System.Xml.Serialization.XmlEnumAttribute("standard")]
        standard,
    }
    
    [System.SerializableAttribute()]
    public enum AfsendelseTilstandNavnType {
        
        [System.Xml.Serialization.XmlEnumAttribute("afventer")]
        afventer,
        
        [System.Xml.Serialization.XmlEnumAttribute("fremsendt")]
        fremsendt,
        
        [System.Xml.Serialization.XmlEnumAttribute("planlagt")]
        planlagt,
    }
    
    public struct Declarations {
        
        /// <summary>
        /// A const value is copied into calling assemblies at compile time, so changing it requires
        /// recompiling them.
        /// </summary>
        public const string SchemaVersion = "urn:oio:dkal:1.0.0";
    }
}
