/*
 * Two tests that both call FamilyMemberHelper.HasSameAddress: a patient with street address "foo"
 * and zip 1 must match a family member with StreetAddress "foo" and Zip "1".
 */
using NUnit.Framework;
using PrireRel.CybeTor.FamilyMember;
using PrireRel.CybeTor.FamilyMember.DL;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.UnitTest.Tests
{
	class FamilyMemberObjectTest
	{
		[Test]
		public void HasSameAddress()
		{
			PatientObject po = new PatientObject();
			po.AddressProtection = 1;
			po.Streetaddress1 = "foo";
			po.Zip1 = 1;

			Assert.IsTrue(FamilyMemberHelper.HasSameAddress(
				new FamilyMemberObject() { StreetAddress = "foo", Zip = "1" }, po));
		}

		[Test]
		public void AddressesAreEqual()
		{
			PatientObject po = new PatientObject();
			po.AddressProtection = 1;
			po.Streetaddress1 = "foo";
			po.Zip1 = 1;

			Assert.IsTrue(FamilyMemberHelper.HasSameAddress(
				new FamilyMemberObject() { StreetAddress = "foo", Zip = "1" }, po));
		}
	}
}
