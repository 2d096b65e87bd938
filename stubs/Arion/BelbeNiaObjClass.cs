// Stand-in for the Arion x-ray object (COM class BelbeNia.BelbeNiaObj, CLSID
// AD698564-4411-4187-BAEE-85E6F44EE165) that plug-in 016 and 024's x-ray screens drive.
using System;
using System.IO;
using System.Runtime.InteropServices;

namespace BelbeNia
{
    /// <summary>
    /// An Arion without a window or picture archive. It keeps what it is given and appends one
    /// line per call to the stand-in log (IMAGING_STANDIN_LOG, else imaging-standin.log in the
    /// temp folder). As no picture is ever taken or deleted, its events are never raised.
    /// </summary>
    [ComVisible(true)]
    [Guid("AD698564-4411-4187-BAEE-85E6F44EE165")]
    [ProgId("BelbeNia.BelbeNiaObj")]
    public class BelbeNiaObjClass : BelbeNiaObj
    {
        private static readonly object sync = new object();

        public string UserName { get; set; }
        public string Password { get; set; }
        public string ClientCaption { get; set; }
        public string ArionPath { get; set; }
        public int ClientHWND { get; set; }
        public bool UserIsSysAdmin { get; set; }
        public bool UserHasWriteAccess { get; set; }
        public string CareGiverName { get; set; }

        /// <summary>
        /// The patient made active by the last SetActivePatient; 0 before the first and after log-out.
        /// </summary>
        public int ActivePatientNr { get; private set; }

        public event IBelbeNiaObjEvents_OnDeletePictureEventHandler OnDeletePicture;
        public event IBelbeNiaObjEvents_BeforeDeletePictureEventHandler BeforeDeletePicture;
        public event IBelbeNiaObjEvents_BeforeSavePictureEventHandler BeforeSavePicture;
        public event IBelbeNiaObjEvents_OnSavePictureEventHandler OnSavePicture;

        public void SetActivePatient(int PatientNr, bool ShowPatient)
        {
            ActivePatientNr = PatientNr;
            Log("SetActivePatient", PatientNr, ShowPatient, UserName, ClientCaption, ArionPath, ClientHWND,
                UserIsSysAdmin, UserHasWriteAccess, CareGiverName);
        }

        public void LogOutArion()
        {
            Log("LogOutArion", UserName, ActivePatientNr);
            ActivePatientNr = 0;
        }

        private static void Log(string call, params object[] values)
        {
            string path = Environment.GetEnvironmentVariable("IMAGING_STANDIN_LOG");
            if (string.IsNullOrEmpty(path))
            {
                path = Path.Combine(Path.GetTempPath(), "imaging-standin.log");
            }
            string line = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") + "\tBelbeNia.BelbeNiaObj\t" + call + "(" +
                string.Join(", ", Array.ConvertAll(values, v => v == null ? "null" : "\"" + v + "\"")) + ")";
            lock (sync)
            {
                File.AppendAllText(path, line + Environment.NewLine);
            }
        }
    }
}
