/*
 * Holds clinic and treatment-provider details for one invoice, as filled by
 * DBHelper.GetPatientClincInfoFromInvoiceId. Each field starts as an empty string, so an invoice
 * with no row or with missing joined data yields "" rather than null, unless a setter is later
 * given null. The object carries no other logic beyond these get/set pairs.
 */
namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Base
{
    public class PatientClinicInfo
    {
        private string clinicid = "";
        private string name = "";
        private string streetAddress = "";
        private string treatmentProvider = "";
        private string phoneNumber = "";
        private string email = "";

        /// <summary>
        /// Holds the CLINIC.clinicId value as text, not a number.
        /// </summary>
        public string Clinicid
        {
            get
            {
                return clinicid;
            }
            set
            {
                clinicid = value;
            }
        }

        public string Name
        {
            get
            {
                return name;
            }
            set
            {
                name = value;
            }
        }

        public string StreetAddress
        {
            get
            {
                return streetAddress;
            }
            set
            {
                streetAddress = value;
            }

        }

        /// <summary>
        /// Holds the name of the dentist linked to the invoice's patient, which the query returns
        /// under the alias "treatmentprovider".
        /// </summary>
        public string TreatmentProvider
        {
            get
            {
                return treatmentProvider;
            }
            set
            {
                treatmentProvider = value;
            }
        }

        public string PhoneNumber
        {
            get
            {
                return phoneNumber;
            }
            set
            {
                phoneNumber = value;
            }
        }

        public string Email
        {
            get
            {
                return email;
            }
            set
            {
                email = value;
            }
        }





    }

}
