/*
 * Extends the general clinic data object with one boolean column, stored in the base Items
 * hashtable under the same key the database field attribute maps, plus a key name for a short name
 * item.
 */
using System.Collections;
using PrireRel.Data;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Clinic.DL
{
    public class ClinicObject : PrireRel.General.ClinicObject
    {
        public const string ITEM_HAS_DIGITAL_POST = "isDKALMailSubscriber";
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("isDKALMailSubscriber")]
        public bool HasDigitalPost
        {
            get {
                return (bool)((Hashtable)Items)[ITEM_HAS_DIGITAL_POST];
            }
            set {
                ((Hashtable)Items)[ITEM_HAS_DIGITAL_POST] = value;
            }
        }
        public static string ITEM_SHORTNAME = "shortName";
    }

}
