using System;
using PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema;

namespace PrireRel.ObdeRa.Child.UI.SightHearing
{
    /// <summary>
    /// The hearing entries chosen on the sight/hearing form, to be shown in the audiometer program.
    /// </summary>
    public class DisplayAudioConsoleMeasurementEventArgs : EventArgs
    {
        public DisplayAudioConsoleMeasurementEventArgs(PreSchoolHearingEntry[] preSchoolHearingEntries)
        {
            this.PreSchoolHearingEntries = preSchoolHearingEntries;
        }

        public PreSchoolHearingEntry[] PreSchoolHearingEntries { get; private set; }
    }
}
