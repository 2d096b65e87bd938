// Stand-in for the DentalEye link object (COM ProgId DELink.Appl) that plug-in 005 drives.
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace DELink
{
    /// <summary>
    /// A DentalEye link that is always ready. It records every call and keeps the patients added
    /// in this process, so FindPatient finds a patient once AddPatient was called for its CPR.
    /// Each call returns 1 for success.
    /// </summary>
    [ComVisible(true)]
    [ProgId("DELink.Appl")]
    public class Appl
    {
        private static readonly List<string> patients = new List<string>();

        public int InitApplication(ref string PatientID, ref string Firstname)
        {
            ImagingCom.StandInLog.Write("DELink.Appl", "InitApplication", PatientID, Firstname);
            return 1;
        }

        public int FindPatient(ref string CPR, ref string Firstname, ref string Lastname)
        {
            ImagingCom.StandInLog.Write("DELink.Appl", "FindPatient", CPR, Firstname, Lastname);
            lock (patients)
            {
                return patients.Contains(CPR) ? 1 : 0;
            }
        }

        public int AddPatient(ref string CPR, ref string Firstname, ref string Lastname, ref string Sex, ref string Address,
            ref string Zip, ref string City, ref string Phone, ref string Mobile, ref string EMail, ref string Ad1)
        {
            ImagingCom.StandInLog.Write("DELink.Appl", "AddPatient", CPR, Firstname, Lastname, Sex, Address, Zip, City, Phone, Mobile, EMail, Ad1);
            lock (patients)
            {
                if (!patients.Contains(CPR))
                {
                    patients.Add(CPR);
                }
            }
            return 1;
        }

        public int ShowPatient(ref string CPR)
        {
            ImagingCom.StandInLog.Write("DELink.Appl", "ShowPatient", CPR);
            return 1;
        }
    }
}
