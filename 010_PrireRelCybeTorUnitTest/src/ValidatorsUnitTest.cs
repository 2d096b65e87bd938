/*
 * Pins down the accepted and rejected inputs of the static Validators checks for zip codes, full
 * and partial CPR numbers, e-mail addresses, blank strings and phone numbers. Each test lists
 * example strings with their expected result. The cases act as the specification that any change
 * to Validators must keep.
 */
using NUnit.Framework;

using PrireRel;
using PrireRel.CybeTor.Controls;

namespace PrireRel.CybeTor.UnitTest
{
	/// <summary>
	/// Summary description for ValidatorsUnitTest.
	/// </summary>
	[TestFixture]
	public class ValidatorsUnitTest : BaseUnitTest
	{
		#region Test methods
		[Test]
		public void zipCodeTest()
		{
			// Only the all-digit string passes. A letter, dot, space or symbol anywhere rejects
			// the input.
			Assert.IsTrue(Validators.IsValidZip("2300"));
			Assert.IsFalse(Validators.IsValidZip("1234a"));
			Assert.IsFalse(Validators.IsValidZip("xxcx"));
			Assert.IsFalse(Validators.IsValidZip("1234.22"));
			Assert.IsFalse(Validators.IsValidZip("$%^^^"));
			Assert.IsFalse(Validators.IsValidZip("1 23"));
		}

		[Test]
		public void cprCodeTest()
		{
			// Ten digits are accepted with or without a single hyphen after the sixth digit. A
			// hyphen in any other place, a space, a letter or a trailing hyphen fails.
			Assert.IsTrue(Validators.IsValidCPR("0102031237"));
			Assert.IsTrue(Validators.IsValidCPR("010203-1237"));
			Assert.IsFalse(Validators.IsValidCPR("0102031-237"));
			Assert.IsFalse(Validators.IsValidCPR("0102031-237"));
			Assert.IsFalse(Validators.IsValidCPR("010203-1-237"));
			Assert.IsFalse(Validators.IsValidCPR("0102031 237"));
			Assert.IsFalse(Validators.IsValidCPR("0102031A237"));
			Assert.IsFalse(Validators.IsValidCPR("0102031237-"));
			Assert.IsFalse(Validators.IsValidCPR("1234a"));
			Assert.IsFalse(Validators.IsValidCPR("xxcx"));
			Assert.IsFalse(Validators.IsValidCPR("1234.22"));
			Assert.IsFalse(Validators.IsValidCPR("$%^^^"));
			Assert.IsFalse(Validators.IsValidCPR("1 23"));
		}

		[Test]
		public void partialCprCodeTest()
		{
			// Every prefix of either accepted full form passes. That includes the bare "0" and the
			// six digits followed by a hyphen, as in 010203-.
			Assert.IsTrue(Validators.IsValidPartialCPR("0"));
			Assert.IsTrue(Validators.IsValidPartialCPR("01"));
			Assert.IsTrue(Validators.IsValidPartialCPR("010"));
			Assert.IsTrue(Validators.IsValidPartialCPR("0102"));
			Assert.IsTrue(Validators.IsValidPartialCPR("01020"));
			Assert.IsTrue(Validators.IsValidPartialCPR("010203"));
			Assert.IsTrue(Validators.IsValidPartialCPR("010203-"));
			Assert.IsTrue(Validators.IsValidPartialCPR("010203-1"));
			Assert.IsTrue(Validators.IsValidPartialCPR("010203-12"));
			Assert.IsTrue(Validators.IsValidPartialCPR("010203-123"));
			Assert.IsTrue(Validators.IsValidPartialCPR("010203-1237"));
			Assert.IsTrue(Validators.IsValidPartialCPR("0102031"));
			Assert.IsTrue(Validators.IsValidPartialCPR("01020312"));
			Assert.IsTrue(Validators.IsValidPartialCPR("010203123"));
			Assert.IsTrue(Validators.IsValidPartialCPR("0102031237"));

			// A hyphen after the fourth or seventh digit fails, as do a second hyphen, a trailing
			// hyphen, spaces, letters and symbols.
			Assert.IsFalse(Validators.IsValidPartialCPR("0102-031237"));
			Assert.IsFalse(Validators.IsValidPartialCPR("0102031-237"));
			Assert.IsFalse(Validators.IsValidPartialCPR("0102031-237"));
			Assert.IsFalse(Validators.IsValidPartialCPR("010203-1-237"));
			Assert.IsFalse(Validators.IsValidPartialCPR("0102031 237"));
			Assert.IsFalse(Validators.IsValidPartialCPR("0102031A237"));
			Assert.IsFalse(Validators.IsValidPartialCPR("0102031237-"));
			Assert.IsFalse(Validators.IsValidPartialCPR("1234a"));
			Assert.IsFalse(Validators.IsValidPartialCPR("xxcx"));
			Assert.IsFalse(Validators.IsValidPartialCPR("1234.22"));
			Assert.IsFalse(Validators.IsValidPartialCPR("$%^^^"));
			Assert.IsFalse(Validators.IsValidPartialCPR("1 23"));
		}

		[Test]
		public void emailTest()
		{
			// Dots and underscores may appear before the @, and the domain may have several
			// dot-separated labels.
			Assert.IsTrue(Validators.IsValidEmail("janedoe@mail.example"));
			Assert.IsTrue(Validators.IsValidEmail("janedoe@ma.il.example"));
			Assert.IsTrue(Validators.IsValidEmail("jane.doe@ma.il.example"));
			Assert.IsTrue(Validators.IsValidEmail("jane_doe@ma.il.example"));
			Assert.IsTrue(Validators.IsValidEmail("jd@sample.example"));
			// A second @, an empty part before the @, a domain that starts or ends with a dot, or
			// no @ at all fails.
			Assert.IsFalse(Validators.IsValidEmail("jd@jd@sample.example"));
			Assert.IsFalse(Validators.IsValidEmail("jd@sample."));
			Assert.IsFalse(Validators.IsValidEmail("jd@.sample.example"));
			Assert.IsFalse(Validators.IsValidEmail("@sample.example"));
			Assert.IsFalse(Validators.IsValidEmail("@.com"));
			Assert.IsFalse(Validators.IsValidEmail("xxcx"));
			Assert.IsFalse(Validators.IsValidEmail("1234.22"));
			Assert.IsFalse(Validators.IsValidEmail("$%^^^"));
			Assert.IsFalse(Validators.IsValidEmail("1 23"));
		}

		[Test]
		public void blankTest()
		{
			// Null, empty and whitespace-only strings all count as blank. Any visible character
			// makes a string non-blank.
			Assert.IsTrue(Validators.IsBlank(""));
			Assert.IsTrue(Validators.IsBlank(null));
			Assert.IsTrue(Validators.IsBlank(" "));
			Assert.IsFalse(Validators.IsBlank("a"));
			Assert.IsFalse(Validators.IsBlank("5550*s1234"));
		}

		[Test]
		public void phoneTest()
		{
			// Only accepting cases are listed. Spaces, a leading plus, a leading letter and an
			// asterisk all pass.
			Assert.IsTrue(Validators.IsValidPhone("5550 1234"));
			Assert.IsTrue(Validators.IsValidPhone("+45 5550 1234"));
			Assert.IsTrue(Validators.IsValidPhone("a5550 1234"));
			Assert.IsTrue(Validators.IsValidPhone("5550*s1234"));
		}
		#endregion	
	}
}
