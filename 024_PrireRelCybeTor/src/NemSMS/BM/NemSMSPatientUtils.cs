using System.Collections.Generic;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.NemSMS.BM
{
    /// <summary>
    /// The recipients on the patient's data card: the notification recipient gets service
    /// messages, the three DKAL recipients get digital post. Each holds the recipient's CPR.
    /// </summary>
    public static class NemSMSPatientUtils
    {
        public static List<string> GetNemSMSRecipientCprs(PatientObject patient)
        {
            return NonEmpty(patient.NotificationRecipient);
        }

        public static List<string> GetDigitalPostRecipientCprs(PatientObject patient)
        {
            return NonEmpty(patient.PrimaryDKALRecipient, patient.SecondaryDKALRecipient, patient.ThirdDKALRecipient);
        }

        private static List<string> NonEmpty(params string[] cprs)
        {
            List<string> result = new List<string>();
            foreach (string cpr in cprs)
            {
                if (!string.IsNullOrEmpty(cpr) && !result.Contains(cpr))
                {
                    result.Add(cpr);
                }
            }
            return result;
        }
    }
}
