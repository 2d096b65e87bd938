namespace PrireRel.CybeTor.FamilyMember.DL
{
    /// <summary>
    /// A family member's relation to the patient (FamilyMemberObject.RelationType). Only the
    /// sibling's value (4) is known; the others follow the enum's own numbering.
    /// </summary>
    public enum FamilyMemberInformationRelationTypes
    {
        Mother,
        Father,
        CustodialMother,
        CustodialFather,
        Sibling = 4,
    }
}
