/*
 * Declares a patient control that shows a PatientObject through UpdateControl and writes edits
 * back through UpdateDataObject. It gets DataObjectSynced and raises content-changed and global
 * refresh events; the ref parameters let the methods replace the caller's object.
 */
using System;

using PrireRel.CybeTor.Patient.DL;
using PrireRel.CybeTor.Patient.UI;

using PrireRel.CybeTor.Util.Data;

namespace PrireRel.CybeTor.Patient.UI
{

    /// <Summary>
    /// Summary description for PatientUIPBase.
    /// </Summary>
    public interface IPatientControl
    {
        event EventHandler ContentChangedEvent;
        event EventHandler RequestGlobalRefresh;

        void UpdateControl(PatientObject P);
        void UpdateDataObject(ref PatientObject P);
        void DataObjectSynced(ref PatientObject P);


    }
}
