using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.NemSMS.BM;
using PrireRel.Interfaces;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.NemSMS.UI
{
    /// <summary>
    /// Screen rules shared by the windows that offer NemSMS.
    /// </summary>
    public static class NemSMSUIHelper
    {
        /// <summary>
        /// NemSMS can be sent when it is switched on (GlobalSettings: enableNemSMS) and the
        /// patient's data card names a recipient for it.
        /// </summary>
        public static bool EnableNemSMSButtonForPatient(IPatient patient)
        {
            return DataManagerFactory.KeywordDataManager.IsPositive("GlobalSettings", "enableNemSMS")
                && NemSMSPatientUtils.GetNemSMSRecipientCprs((PatientObject)patient).Count > 0;
        }
    }
}
