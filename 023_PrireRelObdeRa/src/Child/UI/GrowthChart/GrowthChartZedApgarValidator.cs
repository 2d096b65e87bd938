/*
 * Validates an Apgar score typed into a text box. An empty box passes; otherwise the text must
 * parse as an Int32 from 0 to 10 inclusive. The first failing check writes a Danish message into
 * message and returns false.
 */
using PrireRel.Controls;
using System;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart
{
    /// <summary>
    /// Implements the validation.
    /// </summary>
    internal class GrowthChartZedApgarValidator : ICustomValidator
    {
        protected TextBox _textBoxApgar;

        public GrowthChartZedApgarValidator( TextBox textBoxApgar )
        {
            _textBoxApgar = textBoxApgar;
        }

        /// <summary>
        /// Only an exactly empty string skips the checks: whitespace-only text fails TryParse and
        /// gets the must-be-a-number message, while ' 7 ' parses as 7 and passes.
        /// </summary>
        public virtual bool IsValid( ref string message )
        {
            if ( !_textBoxApgar.Text.Equals( "" ) )
            {
                int apgarScore;
                if ( !Int32.TryParse( _textBoxApgar.Text, out apgarScore ) )
                {
                    message = "Værdien skal være et tal.";
                    return false;
                }
                if ( apgarScore < 0 )
                {
                    message = "Værdien kan minimum være 0.";
                    return false;
                }
                if ( apgarScore > 10 )
                {
                    message = "Værdien kan maksimalt være 10.";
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
