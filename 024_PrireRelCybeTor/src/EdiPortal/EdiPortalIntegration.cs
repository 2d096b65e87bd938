/*
 * Builds URLs into the EDI portal for a dentist and, where a module needs it, for a patient. The
 * constructor loads the "EDI" keyword group once and picks a V1 or V2 configuration from its
 * version entry. GetUrl and GetMainPageUrl then append that configuration's encrypted argument
 * string to the group's url value. For patients under 15, GetUrl looks up a parent or custodian
 * with custody among the family members; if none is found, a dialog lets the user choose whether
 * to go on without one.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using PrireRel.General;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.FamilyMember;
using PrireRel.CybeTor.FamilyMember.DL;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.EdiPortal
{
  public class EdiPortalIntegration
  {
    public EdiPortalIntegration()
    {
      keywordGroup = DataManagerFactory.KeywordDataManager.GetKeyword("EDI");
      var version = keywordGroup.GetItemValue("version");
      // Only the exact value "1" selects V1; any other value, including a missing one, selects V2.
      this.ediPortalConfiguration =  version != "1" ? new EdiPortalConfigurationV2(keywordGroup) : (EdiPortalConfiguration)new EdiPortalConfigurationV1(keywordGroup);
    }

    public string GetUrl(EdiModule module, DentistObject dentist, PatientObject patient = null)
    {
      // Checked up front so no URL is built without login, password and CPR; the main-page URL
      // below checks only the first two.
      if (string.IsNullOrEmpty(dentist.EdiLogin) || string.IsNullOrEmpty(dentist.EdiPassword) || string.IsNullOrEmpty(dentist.Cpr))
      {
        throw new ArgumentException("Dentist must have EDI credentials and cpr number configured.");
      }

      GuardianInfo guardian = null;
      // patient must be non-null when the module requires patient data, because its BirthDay and
      // PatientId are read.
      if (module.RequirePatientData)
      {
        if (CalculatePatientAge(patient.BirthDay) < 15)
        {
          guardian = GetPatientGuardian(patient.PatientId);
          if (guardian == null)
          {
            var dialogResult = MessageBox.Show("Foretager kald uden forældremyndighedsinformationer", "Ingen værge", MessageBoxButtons.OKCancel);
            if (dialogResult == DialogResult.Cancel)
            {
              // Cancel returns an empty string instead of a URL; OK goes on with a null guardian.
              return String.Empty;
            }
          }
        }
      }

      return this.keywordGroup.GetItemValue("url")  + this.ediPortalConfiguration.GetArguments(module, dentist, patient, guardian);
    }

    public string GetMainPageUrl(DentistObject dentist)
    {
      if (string.IsNullOrEmpty(dentist.EdiLogin) || string.IsNullOrEmpty(dentist.EdiPassword))
      {
        // Without credentials this returns the login page instead: every "?" is removed from the
        // base url and then "Account/Login" is appended.
        return this.keywordGroup.GetItemValue("url").Replace("?", string.Empty) + "Account/Login";
      }

      return this.keywordGroup.GetItemValue("url") + this.ediPortalConfiguration.GetArguments(this.ediPortalConfiguration.GetMainPageModule(), dentist);
    }

    public EdiModuleGroup[] GetEdiModules()
    {
      return this.ediPortalConfiguration.GetEdiModules();
    }

    public EdiModule GetMainPageModule()
    {
      return this.ediPortalConfiguration.GetMainPageModule();
    }
    
    /// <summary>
    /// Counts whole calendar years: the year difference, minus one if this year's birthday is still
    /// ahead. For someone born in June with a year difference of 15, a day in March gives 14. A 29
    /// February birthday counts from 28 February in common years, as AddYears does.
    /// </summary>
    private int CalculatePatientAge(DateTime birthDate)
    {
      var age = DateTime.Now.Year - birthDate.Year;
      if (DateTime.Now.Date < birthDate.Date.AddYears(age))
        return age - 1;
      else
        return age;
    }

    private GuardianInfo GetPatientGuardian(int patientId)
    {
      // Keeps members that have a relation type, sorts them by its numeric value and takes the
      // first with custody true and a relation of mother, father, custodial mother or custodial
      // father, so the lowest relation value among those wins.
      var guardian = DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(patientId).Where(x => x.RelationType.HasValue).OrderBy(x => x.RelationType).Where(x =>
        {
          if (x.Custody.HasValue)
          {
            if (x.Custody.Value)
            {
              return new[] { (int)FamilyMemberInformationRelationTypes.Mother, (int)FamilyMemberInformationRelationTypes.Father, (int)FamilyMemberInformationRelationTypes.CustodialMother, (int)FamilyMemberInformationRelationTypes.CustodialFather }.Contains(x.RelationType.Value);
            }
          }

          return false;
        }).FirstOrDefault();

      if (guardian != null)
      {
        // Only Mother and Father get their own labels; both custodial variants get the shared
        // third label.
        var guardianInfo = new GuardianInfo()
          {
            FirstName = guardian.FirstName,
            LastName = guardian.LastName,
            Cpr = FamilyMemberHelper.GetFamilyMemberCpr(guardian),
            RelationType = guardian.RelationType == (int) FamilyMemberInformationRelationTypes.Mother
              ? "Mor"
              : guardian.RelationType == (int) FamilyMemberInformationRelationTypes.Father ? "Far" : "Vaerge"
          };

        return guardianInfo;
      }

      return null;
    }

    /// <summary>
    /// Chosen once in the constructor and used for every URL and module lookup.
    /// </summary>
    private readonly EdiPortalConfiguration ediPortalConfiguration;

    /// <summary>
    /// Kept so each URL call can read the current url entry from the same group.
    /// </summary>
    private readonly Keyword keywordGroup;

  }
}
