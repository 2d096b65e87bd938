/*
 * Checks FamilyMemberHelper's address comparison between a patient and a family member, once
 * through HasSameAddress and once through AddressesAreEqual, which takes its arguments in the
 * opposite order.
 */
using NUnit.Framework;
using PrireRel.CybeTor.FamilyMember;
using PrireRel.CybeTor.FamilyMember.DL;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.UnitTest.Tests
{
	class FamilyMemberHelperTest
	{
		[Test]
		public void HasSameAddress()
		{
			PatientObject po = new PatientObject();
			po.AddressProtection = 1;
			po.Streetaddress1 = "foo";
			// Zip1 is numeric while the family member's Zip is a string, so both asserts need 1
			// and "1" to count as the same zip.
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

			FamilyMemberObject fmo = new FamilyMemberObject();
			fmo.StreetAddress = "foo";
			fmo.Zip = "1";

			Assert.IsTrue(FamilyMemberHelper.AddressesAreEqual(po, fmo));
		}
	}
}
