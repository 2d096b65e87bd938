#pragma warning disable 1591

namespace PrireRel.ObdeRa.Acadre.PWS.V6 {
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2008/08/20")]
    public enum SystemMulticaseSettingsType {
        
        SimpleMultiCase,
        
        AdvancedMultiCase,
    }
}

#pragma warning restore 1591
