/*
 * Binds the generic DataManager to clinic records: each override supplies the server command name
 * for create, find, remove or update, or the object type to build, and GetNameById adds a lookup
 * from id to short name with a fallback.
 */
namespace PrireRel.General
{
  using System;
  using PrireRel.Data;
  using PrireRel.Data.Filters;
  using static PrireRel.Configuration.Statics;


  /// <summary>
  /// Summary description for ClinicManager.
  /// </summary>
  public class ClinicManager : DataManager
  {
    /// <summary>
    /// Command names passed to the XMLCommands objects built by the Get*Command overrides below.
    /// </summary>
    public const string XML_COMMAND_UPDATE = "SaveClinicNew";
    public const string XML_COMMAND_CREATE = "CreateClinicNew";
    public const string XML_COMMAND_REMOVE = "RemoveClinicNew";
    public const string XML_COMMAND_FIND = "FindClinicsNew";

    #region DataManager implementation
    
    protected override PrireRel.Data.XMLCommands.CreateCommand GetCreateCommand()
    {
      return new PrireRel.Data.XMLCommands.CreateCommand(ClinicManager.XML_COMMAND_CREATE);
    }

    protected override PrireRel.Data.XMLCommands.FindCommand GetFindCommand()
    {
      return new PrireRel.Data.XMLCommands.FindCommand(ClinicManager.XML_COMMAND_FIND);
    }

    protected override PrireRel.Data.XMLCommands.RemoveCommand GetRemoveCommand()
    {
      return new PrireRel.Data.XMLCommands.RemoveCommand(ClinicManager.XML_COMMAND_REMOVE);
    }

    protected override PrireRel.Data.XMLCommands.UpdateCommand GetUpdateCommand()
    {
      return new PrireRel.Data.XMLCommands.UpdateCommand(ClinicManager.XML_COMMAND_UPDATE);
    }

    protected override DataObject GetNewDataObject()
    {
      return new ClinicObject();
    }

    protected override DataObject GetNewCriteriaDataObject()
    {
      return new ClinicNewCriteria();
    }

    /// <summary>
    /// Scales the configured BasicDataTimeout by 1000, so a setting of 30 returns 30000.
    /// </summary>
    public override int GetTimeOutValue()
    {
      return TMCServerConfig.BasicDataTimeout*1000;
    }

    #endregion

    #region Methods

    /// <summary>
    /// Returns "?" when the id is null, is the literal text "null", matches no clinic, or the
    /// lookup throws; the empty catch swallows every exception, so callers never see a failure,
    /// only the "?" marker.
    /// </summary>
    public string GetNameById( string Id)
    {
      try
      {
        if (Id != null && Id != "null" )
        {
          ClinicObject c = (ClinicObject)GetObjectByID(Id);
          if (c != null)
          {
            return c.ShortName;
          }
        }
      }
      catch (Exception)
      {
      }

      return "?";
    }

    #endregion
  }
}
