// Stand-in for the Digora for Windows patient object (COM ProgId Digora.Patient) that plug-in 026
// creates with CreateObject and drives late-bound.
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace Digora
{
    /// <summary>
    /// Records every call and keeps the patients created in this process by code. OpenPatient
    /// answers 0 for a known code and 989 (patient not found) otherwise; CreatePatient answers 0,
    /// or 11 when the code exists already; ChangePatient answers 0.
    /// </summary>
    [ComVisible(true)]
    [ProgId("Digora.Patient")]
    public class Patient
    {
        private static readonly Dictionary<string, string> patients = new Dictionary<string, string>();

        public string strPatientCode { get; set; }
        public string strPatientName { get; set; }
        public bool bFocusToDFW { get; set; }
        public bool bUseEmptyCodeInSearch { get; set; }

        public int OpenPatient(bool bShowDialog, bool bCreate)
        {
            StandInLogWrite("OpenPatient", strPatientCode, bShowDialog, bCreate, bFocusToDFW, bUseEmptyCodeInSearch);
            lock (patients)
            {
                return strPatientCode != null && patients.ContainsKey(strPatientCode) ? 0 : 989;
            }
        }

        public int CreatePatient(bool bOpen)
        {
            StandInLogWrite("CreatePatient", strPatientCode, strPatientName, bOpen);
            lock (patients)
            {
                if (strPatientCode != null && patients.ContainsKey(strPatientCode))
                {
                    return 11;
                }
                patients[strPatientCode ?? string.Empty] = strPatientName;
            }
            return 0;
        }

        public int ChangePatient(string strName, string strNote, bool bShowDialog, bool bCreate)
        {
            StandInLogWrite("ChangePatient", strPatientCode, strName, strNote, bShowDialog, bCreate);
            return 0;
        }

        private static void StandInLogWrite(string call, params object[] values)
        {
            ImagingCom.StandInLog.Write("Digora.Patient", call, values);
        }
    }
}
