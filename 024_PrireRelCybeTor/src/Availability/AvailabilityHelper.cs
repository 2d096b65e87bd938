/*
 * Holds six string constants naming availability types and nothing else; any code that compares or
 * stores these exact texts depends on them, so editing a value changes what every caller matches.
 */
namespace PrireRel.CybeTor.Availability
{
    public class AvailabilityHelper
    {
        public const string CONST_AVAILABILITYTYPE_AVAILABLE = "Tilg\u00e6ngelig p\u00e5 klinik";
        public const string CONST_AVAILABILITYTYPE_AVAILABLE_WEB = "Tilg\u00e6ngelig til BVL aftaler";
        public const string CONST_AVAILABILITYTYPE_AVAILABLE_WEB_EMERGENCY = "Tilg\u00e6ngelig til BVL akut";
        public const string CONST_AVAILABILITYTYPE_NOT_AVAILABLE = "Ikke tilg\u00e6ngelig";
        public const string CONST_AVAILABILITYTYPE_AVAILABLE_EXTRA = "Ekstra tilg\u00e6ngelig";
        public const string CONST_AVAILABILITYTYPE_NOT_AVAILABLE_EXTRA = "Ekstra ikke tilg\u00e6ngelig";
    }
}
