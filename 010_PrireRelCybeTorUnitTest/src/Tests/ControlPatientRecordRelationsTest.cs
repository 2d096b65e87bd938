/*
 * Offline tests that pin down ControlPatientRecordRelations.ShouldProtectAddress using in-memory
 * objects only. They do not derive from BaseUnitTest, so no login or server setup runs. The cases
 * expect true when the relation's own AddressProtection is set, whatever the addresses are.
 * Otherwise they expect true only when the patient's AddressProtection is 1 and the street and zip
 * match.
 */
using NUnit.Framework;
using PrireRel.CybeTor.FamilyMember.DL;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.UnitTest.Tests
{
    internal class ControlPatientRecordRelationsTest
    {
        [Test]
        public void ShouldProtectAddressPatientIsNotProtectedAndSameAddress()
        {
            // The patient's zip is the int 1 while the relation's is the string "1"; these tests
            // treat that pair as the same zip.
            PatientObject patient = new PatientObject {AddressProtection = 0, Streetaddress1 = "foo", Zip1 = 1};
            FamilyMemberObject relation = new FamilyMemberObject {AddressProtection = false, StreetAddress = "foo", Zip = "1"};
            Assert.IsFalse(ControlPatientRecordRelations.ShouldProtectAddress(patient, relation));
        }

        [Test]
        public void ShouldProtectAddressPatientIsProtectedAndDifferentAddress()
        {
            PatientObject patient = new PatientObject { AddressProtection = 1, Streetaddress1 = "foo", Zip1 = 1 };
            FamilyMemberObject relation = new FamilyMemberObject { AddressProtection = false, StreetAddress = "bar", Zip = "2" };
            Assert.IsFalse(ControlPatientRecordRelations.ShouldProtectAddress(patient, relation));
        }

        [Test]
        public void ShouldProtectAddressPatientIsProtectedAndSameAddress()
        {
            PatientObject patient = new PatientObject { AddressProtection = 1, Streetaddress1 = "foo", Zip1 = 1 };
            FamilyMemberObject relation = new FamilyMemberObject { AddressProtection = false, StreetAddress = "foo", Zip = "1" };
            Assert.IsTrue(ControlPatientRecordRelations.ShouldProtectAddress(patient, relation));
        }

        [Test]
        public void ShouldProtectAddressRelationIsProtectedOverridesAll()
        {
            PatientObject patient = new PatientObject { AddressProtection = 0, Streetaddress1 = "foo", Zip1 = 1 };
            FamilyMemberObject relation = new FamilyMemberObject { AddressProtection = true, StreetAddress = "bar", Zip = "2" };
            Assert.IsTrue(ControlPatientRecordRelations.ShouldProtectAddress(patient, relation));
        }
    }
}
