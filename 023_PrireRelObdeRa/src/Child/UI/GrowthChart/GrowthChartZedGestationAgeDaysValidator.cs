/*
 * Checks a text box's content as a whole-number day count from 0 to 6, writing a message and
 * returning false on the first rule that fails.
 */
using System;
using System.Windows.Forms;
using PrireRel.Controls;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart
{

    /// <summary>
    /// Valideringskontrol for Uge +dage
    /// </summary>
    class GrowthChartZedGestationAgeDaysValidator : ICustomValidator
    {
        protected PrireRel.Controls.TextBox textBox;
        public GrowthChartZedGestationAgeDaysValidator(PrireRel.Controls.TextBox textBox)
        {
            this.textBox = textBox;
        }

        /// <summary>
        /// Bestemmer hvorvidt tallet der står i fjottet er gyldigt.
        /// </summary>
        public virtual bool IsValid(ref string message)
        {
            // An empty box counts as valid, so the day part may be left blank.
            if (!textBox.Text.Equals(""))
            {
                int temp;
                // Text that is not a whole number, such as 3,5, fails here before any range check.
                if (!(int.TryParse(textBox.Text, out temp)))
                {
                    message = "Værdien skal være et tal.";
                    return false;
                }
                else if (temp < 0)
                {
                    message = "Værdien kan ikke være negativ.";
                    return false;
                }
                else if (temp > 6)
                {
                    // The upper bound is inclusive, so 6 passes and 7 is rejected.
                    message = "Værdien kan højst være 6.";
                    return false;
                }
            }
            return true;
        }


        private void hmm()
        {
            // The event is null when nothing has subscribed, so it is raised only when a handler
            // exists.
            if (ValidStateChanged != null)
                ValidStateChanged(this, null);
        }

        public event EventHandler ValidStateChanged;
    }
}
