/*
 * Defines the first version of the EDI portal setup: the module menu and the argument strings for
 * a launch. The menu is a fixed array of four groups. The last group reuses GetMainPageModule,
 * which is the only entry built with RequirePatientData false. Each argument method concatenates
 * GetArgument results for one part of the call: system, dentist, patient or guardian. Settings are
 * read from the inherited keywordGroup.
 */
using PrireRel.General;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.EdiPortal
{
    public class EdiPortalConfigurationV1 : EdiPortalConfiguration
    {
        public EdiPortalConfigurationV1(Keyword keywordGroup) : base(keywordGroup)
        {
        }

        public override EdiModule GetMainPageModule()
        {
            // Uses module code F and sets RequirePatientData to false, unlike every entry built
            // directly in GetEdiModules.
            return new EdiModule("F", "EDI (uden aktiv patient)", false);
        }

        public override EdiModuleGroup[] GetEdiModules()
        {
            // Groups and entries keep their listed order, so the third group's codes 2, 4, 3, 5
            // are not in numeric order.
            return new[]
            {
                    new EdiModuleGroup { ModuleArray = new[]
                    {
                        new EdiModule("I", "Indgående &meddelelser")
                    }},
                    new EdiModuleGroup { ModuleArray = new[]
                    {
                        new EdiModule("H", "&Statusoversigt over afsendte")
                    }},
                    new EdiModuleGroup { ModuleArray = new[]
                    {
                        new EdiModule("2", "Opret &dynamisk henvisning"),
                        new EdiModule("4", "Opret &tandlægehenvisning"),
                        new EdiModule("3", "Opret e&pikrise"),
                        new EdiModule("5", "&Opret journalforsendelse")
                    }},
                    new EdiModuleGroup { ModuleArray = new[]
                    {
                        GetMainPageModule()
                    }}
            };

        }

        protected override string GetSystemArguments(string module)
        {
            // The system name comes from the keyword group's systemnavn item and goes under l03,
            // followed by the module code under m01.
            return GetArgument("l03", keywordGroup.GetItemValue("systemnavn")) +
                   GetArgument("m01", module);
        }

        protected override string GetDentistArguments(DentistObject dentist)
        {
            // Sends the dentist's EDI login, password, name and CPR under l01, l02, l04 and l06,
            // in that order.
            return GetArgument("l01", dentist.EdiLogin) +
                   GetArgument("l02", dentist.EdiPassword) +
                   GetArgument("l04", dentist.Name) +
                   GetArgument("l06", dentist.Cpr);
        }

        protected override string GetPatientArguments(PatientObject patient)
        {
            // The concatenation order differs from numeric key order: k09 and k10, taken from the
            // keyword group, come before k06 to k08.
            return GetArgument("k01", patient.Cpr) +
                   GetArgument("k02", "n") +
                   GetArgument("k03", patient.BirthDay.ToString("yyyyMMdd")) +
                   GetArgument("k04", patient.Firstname) +
                   GetArgument("k05", patient.Lastname) +
                   GetArgument("k09", keywordGroup.GetItemValue("regionsnummer")) +
                   GetArgument("k10", keywordGroup.GetItemValue("sygesikringsgruppe")) +
                   GetArgument("k06", patient.Streetaddress1) +
                   GetArgument("k07", patient.Streetaddress2) +
                   GetArgument("k08", string.Join(" ", patient.Zip1, patient.City1)) +
                   GetArgument("k12", patient.Email) +
                   GetArgument("k13", patient.NormalPhonenumber) +
                   GetArgument("k14", patient.MobilePhonenumber);
        }

        protected override string GetGuardianArguments(GuardianInfo guardian)
        {
            // A null guardian passes null for all four values, but each key still goes through
            // GetArgument.
            return GetArgument("k15", guardian?.Cpr) +
                   GetArgument("k16", guardian?.RelationType) +
                   GetArgument("k17", guardian?.FirstName) +
                   GetArgument("k18", guardian?.LastName);
        }
    }
}
