using System;
using System.Linq;
using System.Text;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.EdiPortal
{
  using PrireRel.General;

  public abstract class EdiPortalConfiguration
  {
    /// <summary>
    /// Using keyword, create new EdiPortalConfiguration
    /// </summary>
    protected EdiPortalConfiguration(Keyword keywordGroup)
    {
      this.keywordGroup = keywordGroup;

      // Each key is stored split across two keyword items; the halves are joined before Base64
      // decoding, since each half alone need not be valid Base64.
      var sourceT1 = Encoding.UTF8.GetString(Convert.FromBase64String(keywordGroup.GetItemValue("encryptionSource1") + keywordGroup.GetItemValue("encryptionSource2")));
      var targetT1 = Encoding.UTF8.GetString(Convert.FromBase64String(keywordGroup.GetItemValue("encryptionTarget1") + keywordGroup.GetItemValue("encryptionTarget2")));
      this.encryptionManager = new EncryptionManager(sourceT1, targetT1);
    }

    /// <summary>
    /// Get string of all arguments given in EdiModule object.
    /// </summary>
    /// <param name="ediModule">EdiModule object to get arguments from</param>
    /// <param name="dentist">Current dentist</param>
    /// <param name="patient">Current patient</param>
    /// <returns>Url all arguments in on the format [key]=[value];</returns>
    public string GetArguments(
      EdiModule ediModule, 
      DentistObject dentist, 
      PrireRel.CybeTor.Patient.DL.PatientObject patient = null, 
      GuardianInfo guardian = null)
    {
      // Patient and guardian arguments are added only when the module asks for them, so main-page
      // links carry system and dentist data alone. Order is system, dentist, patient, guardian.
      string arguments =
        GetSystemArguments(ediModule.Module) + 
        GetDentistArguments(dentist) +
        ( ediModule.RequirePatientData
        ? GetPatientArguments(patient) + 
          GetGuardianArguments(guardian)
        : string.Empty);

      // The whole argument string is encrypted as one value, so any change to a key name or
      // separator also changes the token the portal receives.
      return this.encryptionManager.Encrypt(arguments);
    }
    
    public abstract EdiModule GetMainPageModule();

    public abstract EdiModuleGroup[] GetEdiModules();

    protected readonly EncryptionManager encryptionManager;

    protected readonly Keyword keywordGroup;

    /// <summary>
    /// Create part of url to identify where e-help should forward
    /// </summary>
    protected abstract string GetSystemArguments(string module);
    
    protected abstract string GetDentistArguments(DentistObject dentist);
    protected abstract string GetPatientArguments(PatientObject patient);
    protected abstract string GetGuardianArguments(GuardianInfo guardian);

    /// <summary>
    /// Empty or null values are left out entirely; for example GetArgument("cpr", "") yields "",
    /// while GetArgument("cpr", "1") yields "cpr=1;".
    /// </summary>
    protected string GetArgument(string argument, string value)
    {
      if (!string.IsNullOrEmpty(value))
      {
        return argument + "=" + value + ";";
      }
      return string.Empty;
    }
  }
}
