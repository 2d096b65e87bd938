/*
 * Defines the second version of the EDI portal setup. It keeps the same four-group menu shape as
 * the first but uses m-prefixed module codes and p-prefixed patient and guardian keys. The system
 * part carries only the module code, under key m. The dentist part carries only the login and
 * password. Patient values come from the patient object and from the inherited keywordGroup.
 */
using PrireRel.General;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.EdiPortal
{
    public class EdiPortalConfigurationV2 : EdiPortalConfiguration
    {
        public EdiPortalConfigurationV2(Keyword keywordGroup) : base(keywordGroup)
        {
        }

        public override EdiModule GetMainPageModule()
        {
            // The main-page entry has an empty module code, so GetSystemArguments puts an empty
            // string under key m for it.
            return new EdiModule("", "EDI (uden aktiv patient)", false);
        }

        public override EdiModuleGroup[] GetEdiModules()
        {
            // Entries keep their listed order, so m05, m07, m06 and m08 in the third group are not
            // sorted.
            return new[]
            {
                    new EdiModuleGroup { ModuleArray = new[]
                    {
                        new EdiModule("m01", "Indgående &meddelelser")
                    }},
                    new EdiModuleGroup { ModuleArray = new[]
                    {
                        new EdiModule("m02", "&Sendt post")
                    }},
                    new EdiModuleGroup { ModuleArray = new[]
                    {
                        new EdiModule("m05", "Opret &dynamisk henvisning"),
                        new EdiModule("m07", "Opret &tandlægehenvisning"),
                        new EdiModule("m06", "Opret e&pikrise"),
                        new EdiModule("m08", "&Opret journalforsendelse")
                    }},
                    new EdiModuleGroup { ModuleArray = new[]
                    {
                        GetMainPageModule()
                    }}
            };
        }

        protected override string GetSystemArguments(string module)
        {
            return GetArgument("m", module);
        }

        protected override string GetDentistArguments(DentistObject dentist)
        {
            // Sends only the EDI login and password; the dentist's name and CPR are not part of
            // this version's arguments.
            return GetArgument("l01", dentist.EdiLogin) +
                   GetArgument("l02", dentist.EdiPassword);
        }

        protected override string GetPatientArguments(PatientObject patient)
        {
            // Birthday and the second street address are not sent. p05 and p06 come from the
            // keyword group, and zip and city are joined with one space under p12.
            return GetArgument("p01", patient.Cpr) +
                   GetArgument("p02", "n") +
                   GetArgument("p03", patient.Firstname) +
                   GetArgument("p04", patient.Lastname) +
                   GetArgument("p05", keywordGroup.GetItemValue("regionsnummer")) +
                   GetArgument("p06", keywordGroup.GetItemValue("sygesikringsgruppe")) +
                   GetArgument("p11", patient.Streetaddress1) +
                   GetArgument("p12", string.Join(" ", patient.Zip1, patient.City1)) +
                   GetArgument("p14", patient.Email) +
                   GetArgument("p15", patient.NormalPhonenumber) +
                   GetArgument("p16", patient.MobilePhonenumber);
        }

        protected override string GetGuardianArguments(GuardianInfo guardian)
        {
            // Relation type comes first (p07), ahead of the CPR. A null guardian gives null for
            // all four values.
            return GetArgument("p07", guardian?.RelationType) +
                   GetArgument("p08", guardian?.Cpr) +
                   GetArgument("p09", guardian?.FirstName) +
                   GetArgument("p10", guardian?.LastName);
        }
    }
}
