/*
 * Patient menu plugin that looks up the patient record whose "cpr" field matches the given id and
 * sends the vqdde32 library a new-patient command with id, names and birthday. Any exception is
 * logged and shown in a message box, and Execute returns null in every case.
 */
using log4net;
using System;
using System.Reflection;
using System.Runtime.InteropServices;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Plugin;

namespace PrireRel.CybeTor.Plugin.VisiQuick
{
    public class VisiQuick : BasePatientPlugin
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        [DllImport("vqdde32.dll", CallingConvention = CallingConvention.StdCall)]
        private static extern Int32 VISI_INIT(IntPtr Pm);

        [DllImport("vqdde32.dll", CallingConvention = CallingConvention.StdCall)]
        private static extern Int32 VISI_COMMAND(String Cmd);

        public override Object Execute(string PatientId, string FirstName, string LastName)
        {
            try
            {
                var patient = (PrireRel.CybeTor.Patient.DL.PatientObject)DataManagerFactory.PatientDataManager
                    .GetDataList(new PrireRel.Data.Filters.SingleFieldFilter("cpr", PatientId)).First;
                // The return codes of both native calls are ignored, so only thrown exceptions
                // reach the catch block.
                VISI_INIT(IntPtr.Zero);
                // Fields are pipe-separated numeric codes joined to values by "~", so id 7 and
                // first name Ann give "100~7|101~Ann".
                VISI_COMMAND($"%VQCMD%=newpat|100~{PatientId}|101~{FirstName}|102~{LastName}|103~{patient.BirthDay:d}");
            }
            catch (System.Exception e)
            {
                log.Error("Error with starting VisiQuick", e);
                System.Windows.Forms.MessageBox.Show("Error with starting VisionQuick " + e.Message);
            }
            return null;
        }

        public override string GetMenuName()
        {
            // The "&" makes the following letter the menu's access key.
            return "Åbn i &VisiQuick";
        }
    }
}
