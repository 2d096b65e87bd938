namespace PrireRel.ObdeRa.Group.DL
{
    /// <summary>
    /// Values of the "groupType" keyword (GroupObject.GroupType) that the child journal marks: a
    /// parent group and a special group.
    /// </summary>
    public enum GroupType
    {
        Foraeldregruppe = 1,
        SpecialGroup = 2
    }
}
