/*
 * Empty subclass of the family-member object that serves as the search criteria; find methods fill
 * its fields.
 */
using PrireRel.Data;
using PrireRel.Data.XMLCommands;
using PrireRel.Data.Interfaces;
using PrireRel.Data.ServerInterface;
using static PrireRel.Data.Statics;

namespace PrireRel.CybeTor.FamilyMember.DL
{
    public class FamilyMemberCriteria : FamilyMemberObject
    {
        public FamilyMemberCriteria() { }

    }
}
