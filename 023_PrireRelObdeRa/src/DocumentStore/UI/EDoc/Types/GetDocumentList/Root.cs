namespace PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList {
    using System.Xml.Serialization;

    /// <summary>
    /// The document-list request and reply of the eDoc service (EDocClient.GetDocumentList): the
    /// user and the case file going out, the case file's documents coming back. Only the members
    /// EDocClient uses; a root without namespace, as the service's error reply.
    /// </summary>
    [XmlRoot(Namespace = "", IsNullable = false)]
    public partial class Root {
        public string UserIdentifier { get; set; }

        public SearchCriterias SearchCriterias { get; set; }

        [XmlArrayItem("Document", Namespace = "http://www.fujitsu.dk/esdh/xml/schemas/2007/01/05/")]
        public Document[] Documents { get; set; }
    }

    public partial class SearchCriterias {
        [XmlElement(Namespace = "http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/")]
        public string CaseFileIdentifier { get; set; }
    }
}
