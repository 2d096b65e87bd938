/*
 * Presents an address-style result as named text properties over the wrapped result object. Each
 * property reads or writes one value through the inherited getSingleValue and setSingleValue,
 * keyed by the finding path joined with a field constant.
 */
using Microsoft.VisualBasic;
using System.Collections.Generic;
using System.Windows.Forms;

namespace PrireRel.Journal.ArcheTypes
{
    public class AddressSimple : ArcheTypeResult
    {

        /// <summary>
        /// Builds a new result for the given class id and gives it an empty element list before the
        /// property setters write the name, address and phone number.
        /// </summary>
        public AddressSimple(string KlassId, string _Name, string _Address, string _PostNr, string _PhoneNumber) : base(KlassId)
        {
            this.Jiro.RinfoElements = new List<JournalRInfoElementObject>();
            this.Name = _Name;
            this.Address = _Address;
            this.PhoneNumber = _PhoneNumber;
        }

        /// <summary>
        /// Wraps an existing result so the properties read the values it already holds.
        /// </summary>
        public AddressSimple(JournalInterventionResultObject _jiro) : base(_jiro)
        {
        }

        public string Name
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_ADR_NAME_VALUE).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_ADR_NAME_VALUE, value); }
        }

        public string Address
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_ADR_ADR_VALUE).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_ADR_ADR_VALUE, value); }
        }

        public string PhoneNumber
        {
            get { return getSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_ADR_PHONE_VALUE).Value.ToString(); }
            set { setSingleValue(JournalRInfoBuilder.RINFO_FINDING + "/" + JournalRInfoBuilder.RINFO_ADR_PHONE_VALUE, value); }
        }


    }  //AddressSimple
}
