/*
 * Carries a hashtable of new display settings for handlers to read.
 */
using System;
using System.Collections;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Events
{
    public class OptionsChangedEventArgs : EventArgs
    {
        Hashtable _NewDisplaySettings;

        // Constructor ------------------------------------------------------
        public OptionsChangedEventArgs()
        {
            // A new instance carries no settings until NewDisplaySettings is assigned, so handlers
            // must check for null before reading it.
            _NewDisplaySettings = null;
        }

        // NewDisplaySettings
        // New display settings.
        public Hashtable NewDisplaySettings
        {
            get { return _NewDisplaySettings; }
            set { _NewDisplaySettings = value; }
        }
    }
}
