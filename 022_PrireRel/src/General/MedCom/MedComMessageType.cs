/// <summary>
/// This class contains all constant string values for the different message types. 
/// Includes both the MedCom types and the Name types used in TMC itself + some utility methods for types/names.
/// </summary>
namespace PrireRel.General.MedCom
{
    /// <summary>
    /// Holds the raw message type codes and their display names as string constants, with two
    /// switch-based lookups that translate between them.
    /// </summary>
    public static class MedComMessageType
    {

        // raw values

        public const string ClinicalEmail = "XDIS91";
        public const string BirthNotification = "XDIS32";
        /// <summary>
        /// Each code constant pairs with one Name constant below, and both lookups list all five
        /// pairs.
        /// </summary>
        public const string BinaryLetter = "XBIN01";
        public const string HospitalReferral = "XREF01";
        public const string DischargeLetter = "XDIS01";

        // pretty name values

        public const string NameClinicalEmail = "Korrespondancebrev";
        public const string NameBirthNotification = "Fødselsanmeldelse";
        public const string NameBinaryLetter = "Binær vedhæftning";
        public const string NameHospitalReferral = "Sygehushenvisning";
        public const string NameDischargeLetter = "Udskrivningsepikrise";

        /// <summary>
        /// Maps a raw code to its display name with an ordinal, case-sensitive switch. A code with
        /// other casing, an unlisted code or null falls to the default text "Ukendt".
        /// GetTypeFromName(GetNameFromType("XBIN01")) gives back "XBIN01".
        /// </summary>
        public static string GetNameFromType(string theType)
        {
            switch (theType)
            {
                case MedComMessageType.ClinicalEmail:
                    return MedComMessageType.NameClinicalEmail;
                case MedComMessageType.BirthNotification:
                    return MedComMessageType.NameBirthNotification;
                case MedComMessageType.BinaryLetter:
                    return MedComMessageType.NameBinaryLetter;
                case MedComMessageType.DischargeLetter:
                    return MedComMessageType.NameDischargeLetter;
                case MedComMessageType.HospitalReferral:
                    return MedComMessageType.NameHospitalReferral;
                default:
                    return "Ukendt";
            }
        }

        /// <summary>
        /// Reverse lookup from display name to code. Names must match exactly, including their
        /// non-ASCII letters. Anything else, including "Ukendt" and null, gives an empty string, so
        /// an unknown code does not survive a round trip.
        /// </summary>
        public static string GetTypeFromName(string typeName)
        {
            switch (typeName)
            {
                case MedComMessageType.NameBinaryLetter:
                    return MedComMessageType.BinaryLetter;
                case MedComMessageType.NameBirthNotification:
                    return MedComMessageType.BirthNotification;
                case MedComMessageType.NameClinicalEmail:
                    return MedComMessageType.ClinicalEmail;
                case MedComMessageType.NameDischargeLetter:
                    return MedComMessageType.DischargeLetter;
                case MedComMessageType.NameHospitalReferral:
                    return MedComMessageType.HospitalReferral;
                default:
                    return string.Empty;
            }
        }

    }
}
