namespace PrireRel.CybeTor.EdiPortal
{
    /// <summary>
    /// Guardian data passed to the portal configurations; any field may be null.
    /// </summary>
    public class GuardianInfo
    {
        public string FirstName { get; set; }
        public string LastName { get; set; }
        public string Cpr { get; set; }
        public string RelationType { get; set; }
    }
}
