/*
 * Fills each row of a dentist search list from the DentistObject in the item's Tag, as name,
 * initials and authorization id.
 */
using PrireRel.Controls;
using PrireRel.CybeTor.Dentist.DL;

namespace PrireRel.CybeTor.Dentist.UI
{
    class FindDentistListViewFormat : ListViewFormat
    {
        public override void Populate(CleverListViewItem CLVI)
        {
            DentistObject DO = (DentistObject)CLVI.Tag;
            CLVI.Populate(new string[]{
				DO.Name,DO.Initials, DO.AuthorizationId
			});
        }
    }

}
