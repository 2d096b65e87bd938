/*
 * Event data carrying one description string, set in the constructor and read-only after.
 */
using System;


namespace PrireRel.CybeTor.Journal.UI.TraumaSchema
{
    public class DescriptionStringEventArgs : EventArgs
    {
        private String descriptionString;
        public String DescriptionString { get { return descriptionString; } }

        public DescriptionStringEventArgs(String descriptionString)
        {
            this.descriptionString = descriptionString;
        }
    }
} 
