/*
 * Validates a gestation age typed into a text box. An empty box passes; otherwise the text must
 * parse as an Int32 from 20 to 50 inclusive. The first failing check writes a Danish message into
 * message and returns false.
 */
using PrireRel.Controls;
using System;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart
{
    internal class GrowthChartZedGestationAgeValidator : ICustomValidator
    {
        protected TextBox textBoxGestationAge;

        public GrowthChartZedGestationAgeValidator(TextBox textBoxGestationAge)
        {
            this.textBoxGestationAge = textBoxGestationAge;
        }

        /// <summary>
        /// Negative values are tested before the minimum so they get their own message: '-3'
        /// reports that the value cannot be negative, '15' the minimum of 20, and '51' the maximum
        /// of 50. Whitespace-only text fails TryParse and is reported as not a number.
        /// </summary>
        public virtual bool IsValid( ref string message )
        {
            if ( !textBoxGestationAge.Text.Equals( "" ) )
            {
                int gestationAge;
                if ( !Int32.TryParse( textBoxGestationAge.Text, out gestationAge ) )
                {
                    message = "Værdien skal være et tal.";
                    return false;
                }

                if ( gestationAge < 0 )
                {
                    message = "Værdien kan ikke være negativ.";
                    return false;
                }
                if ( gestationAge < 20 )
                {
                    message = "Værdien kan minimum være 20.";
                    return false;
                }
                if ( gestationAge > 50 )
                {
                    message = "Værdien kan maximalt være 50.";
                    return false;
                }
            }

            return true;
        }

        public event EventHandler ValidStateChanged;

        private void hmm()
        {
            if ( ValidStateChanged != null )
            {
                ValidStateChanged.Invoke( this, null );
            }
        }
    }
}
