/*
 * Pins down the CPR-number check and GUIValidator's form state: valid numbers pass with or without
 * a dash after the sixth digit, X or Y is accepted only as the eighth character, and filling one
 * required box must not make the form valid while another required box is empty.
 */
using NUnit.Framework;
using PrireRel.Controls;

namespace PrireRel.Tests
{
    [TestFixture]
    public class ValidatorsTests
    {
        [Test]
        public void CprNumberIsCheckedByModulus11WithOrWithoutDash()
        {
            Assert.IsTrue(Validators.IsValidCPR("070761-4285"));
            Assert.IsTrue(Validators.IsValidCPR("0707614285"));
            // Same digits as the first case except the last, so only the modulus-11 check can
            // reject it.
            Assert.IsFalse(Validators.IsValidCPR("070761-4286"), "check digit off by one");
            Assert.IsFalse(Validators.IsValidCPR("0707614"), "too short");
            Assert.IsFalse(Validators.IsValidCPR("07076-14285"), "dash in the wrong place");
        }

        [Test]
        public void CprNumberWithXOrYAsEighthDigitIsValid()
        {
            Assert.IsTrue(Validators.IsValidCPR("070761-4X85"));
            Assert.IsTrue(Validators.IsValidCPR("0707614Y85"));
            Assert.IsFalse(Validators.IsValidCPR("0X07614X85"), "X elsewhere");
        }

        [Test]
        public void FormStaysInvalidWhileAnotherRequiredFieldIsBlank()
        {
            GUIValidator validator = new GUIValidator();
            TextBox name = new TextBox();
            TextBox phone = new TextBox();
            validator.SetIsBlankAllowed(name, false);
            validator.SetIsBlankAllowed(phone, false);
            // Only phone reacts to typing, so the assignment below drives validation while name
            // stays blank.
            validator.SetHandleTextChanged(phone, true);

            phone.Text = "12345678";

            Assert.IsFalse(validator.CurrentState);
        }
    }
}
