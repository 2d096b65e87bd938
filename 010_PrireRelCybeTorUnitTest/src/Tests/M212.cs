/*
 * Tests ManageBookingUIP after startFunction with empty FunctionArguments. The start must not
 * throw, InitComboBoxChair must select "-1" in the chair box, and a second InitComboBoxDentist
 * must keep the dentist selection already made.
 */
using System.Windows.Forms;
using log4net;
using NUnit.Framework;
using PrireRel.CybeTor.Booking.UI;

namespace PrireRel.CybeTor.UnitTest.Tests
{
    [TestFixture]
    class M212 : BaseUIPTest
    {
        [Test]
        public void ManageBookingUIPInitWithoutArgs()
        {
            var testClass = new ManageBookingUIP();

            testClass.startFunction(new PrireRel.CybeTor.Framework.FunctionArguments());

            // Reaching this line means startFunction finished without an exception.
            Assert.Pass();
        }

        [Test]
        public void InitComboBoxChairDefaultValue()
        {
            var testClass = new ManageBookingUIP();

            testClass.startFunction(new PrireRel.CybeTor.Framework.FunctionArguments());

            // The cast requires MainControl to be a ManageBookingControl, which exposes the combo
            // boxes checked here.
            var thisui = ((ManageBookingControl) testClass.MainControl);

            testClass.InitComboBoxChair();

            Assert.AreEqual("-1", thisui.ComboBoxChair.SelectedValue);
        }

        [Test]
        public void InitComboBoxDetistKeepValue()
        {
            var testClass = new ManageBookingUIP();

            testClass.startFunction(new PrireRel.CybeTor.Framework.FunctionArguments());

            var thisui = ((ManageBookingControl)testClass.MainControl);
            // The value is captured before reinitialising, so the comparison shows
            // InitComboBoxDentist leaves the selection untouched.
            var oldvalue = (string)thisui.ComboBoxDentist.SelectedValue;

            testClass.InitComboBoxDentist();

            Assert.AreEqual(oldvalue, thisui.ComboBoxDentist.SelectedValue);
        }
    }
}
