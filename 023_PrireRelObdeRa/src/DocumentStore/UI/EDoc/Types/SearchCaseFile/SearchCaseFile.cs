namespace PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.SearchCaseFile {
    using System.Xml.Serialization;

    /// <summary>
    /// The case-file search of the eDoc service (EDocClient.SearchCaseFile), request and reply in
    /// one document: the search (user and criteria) going out, the case files found coming back.
    /// Only the members EDocClient uses; a root without namespace, as the service's error reply
    /// (Types.Exception.Root).
    /// </summary>
    [XmlRoot(Namespace = "", IsNullable = false)]
    public partial class Root {
        public CaseFileSearch CaseFileSearch { get; set; }

        [XmlArrayItem("CaseFileSearchResult")]
        public CaseFileSearchResult[] CaseFilesSearchResult { get; set; }
    }

    public partial class CaseFileSearch {
        public string UserIdentifier { get; set; }

        public SearchCriterias SearchCriterias { get; set; }
    }

    public partial class SearchCriterias {
        [XmlElement(Namespace = "http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/")]
        public string PersonCivilRegistrationIdentifier { get; set; }
    }

    public partial class CaseFileSearchResult {
        [XmlElement(Namespace = "http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/")]
        public string CaseFileIdentifier { get; set; }
    }
}
