/*
 * Provides helpers over family-member records: CPR extraction, relation-type text, address
 * comparison with a patient, a placeholder record, a sibling-filtered member list and a death
 * check. Keywords, family members and patients are looked up through DataManagerFactory.
 */
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using PrireRel.General;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.FamilyMember.DL;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.FamilyMember
{
    public static class FamilyMemberHelper
    {
        /// <summary>
        /// The pattern takes a day valid for the month: 01–31 for 01, 03, 05, 07, 08, 10 and 12;
        /// 01–30 for 04, 06, 09 and 11; 01–29 for 02. Six more digits follow. For example, 0503
        /// followed by six digits matches, while 3102 followed by six digits does not.
        /// </summary>
        public static readonly Regex RegexCPR = new Regex(@"((((0[1-9]|1[0-9]|2[0-9]|3[0-1])(01|03|05|07|08|10|12))|((0[1-9]|1[0-9]|2[0-9]|30)(04|06|09|11))|((0[1-9]|1[0-9]|2[0-9])(02)))[0-9]{6})|0000000000");

        private const string CONST_DEATH_PREFIX = "[Afdød]";
        public const int CONST_LORVAFEN_INACTIVE_DEAD_PERSON = 8;

        public static string GetFamilyMemberCpr(this FamilyMemberObject person)
        {
            // Returns RelationId only when it matches the pattern; otherwise returns an empty
            // string.
            return RegexCPR.IsMatch(person.RelationId) ? person.RelationId : "";
        }

        public static string GetFamilyRelationType(this FamilyMemberObject familyMember)
        {
            var keyword = DataManagerFactory.KeywordDataManager.GetKeyword("relationType");
            // The numeric relation type becomes the item key in the relationType keyword; a null
            // type gives an empty string.
            return familyMember.RelationType != null ? keyword.GetItemText(familyMember.RelationType.Value.ToString()) : "";
        }

        public static bool AddressesAreEqual(PatientObject patient, FamilyMemberObject familyMember)
        {
            var patientZip = patient.PersonZip;
            var relationZip = familyMember.Zip;
            // The zip must be present and equal as text, so 8000 matches "8000" with a
            // case-sensitive compare. The street compare ignores case.
            return patientZip != null && patientZip.Value.ToString().Equals(relationZip) && patient.PersonAddress.Equals(familyMember.StreetAddress, System.StringComparison.OrdinalIgnoreCase);
        }

        public static bool HasSameAddress(this FamilyMemberObject familyMember, PatientObject asPatient)
        {
            return AddressesAreEqual(asPatient, familyMember);
        }

        public static FamilyMemberObject GetFamilyMemberDummy()
        {
            // Placeholder record with empty names, PatientId -1, no relation id, and both
            // subscription flags true.
            return new FamilyMemberObject() { FirstName = "", LastName = "", PatientId = -1, RelationId = null, HasDigitalPost = true, HasNemSMS = true };
        }

        public static IEnumerable<FamilyMemberObject> FindPatientFamilyMembersExcludingSiblingsWithNoAdressOrDifferentAddressThanPatient(int patientId)
        {
            var objects = DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembersNoSecondaryAddressCheck(patientId);
            var returnList = new List<FamilyMemberObject>();
            var p = (PatientObject)Data.DataManagerFactory.PatientDataManager.GetObjectByID(patientId.ToString());
            foreach (var o in objects)
            {
                if (o.IsSibling)
                {
                    // A sibling is kept only when the patient was found, its zip and street are
                    // filled, and both match the patient. All other relations are kept unchanged.
                    if (p != null && !string.IsNullOrEmpty(o.Zip) && !string.IsNullOrEmpty(o.StreetAddress) && o.HasSameAddress(p))
                    {
                        returnList.Add(o);        
                    }
                }
                else
                {
                    returnList.Add(o);
                }
            }

            return returnList;
        }

        public static bool IsMarkedAsDead(this FamilyMemberObject relation)
        {
            // A relation counts as dead when its civil status equals 8 or its first name starts
            // with "[Afdød]". A null CivStatus falls through to the name check.
            if (relation.CivStatus != null && relation.CivStatus.Value == CONST_LORVAFEN_INACTIVE_DEAD_PERSON)
            {
                return true;
            }

            return relation.FirstName != null && relation.FirstName.StartsWith(CONST_DEATH_PREFIX);
        }
    }
}
