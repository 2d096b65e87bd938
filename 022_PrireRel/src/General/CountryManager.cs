/*
 * Binds the generic DataManager to country records as a read-only source: only the find command is
 * built, from XML_COMMAND_FIND, while requests for the create, remove and update commands throw
 * NotSupportedException, so any DataManager operation that needs them fails.
 */
namespace PrireRel.General
{
  #region Using Directives

  using PrireRel.Data;
  
  using PrireRel.Data.Filters;
  using static PrireRel.Configuration.Statics;

  #endregion

  /// <summary>
  /// Summary description for CountryManager.
  /// </summary>
  public class CountryManager : DataManager
  {
    #region Constants
    
    public const string XML_COMMAND_UPDATE           = "";
    public const string XML_COMMAND_CREATE           = "";
    public const string XML_COMMAND_REMOVE           = "";
    public const string XML_COMMAND_FIND             = "FindCountries";


    #endregion 



    #region MethodsX

    protected override PrireRel.Data.XMLCommands.CreateCommand GetCreateCommand()
    {
      throw new System.NotSupportedException("Creating counties codes not supported");
    }



    protected override PrireRel.Data.XMLCommands.FindCommand GetFindCommand()
    {
      return new PrireRel.Data.XMLCommands.FindCommand(CountryManager.XML_COMMAND_FIND);
    }



    protected override PrireRel.Data.XMLCommands.RemoveCommand GetRemoveCommand()
    {
      throw new System.NotSupportedException("Deleting counties codes not supported");
    }







    protected override PrireRel.Data.XMLCommands.UpdateCommand GetUpdateCommand()
    {
      throw new System.NotSupportedException("Updating  counties codes not supported");
    }





    /// <summary>
    /// Find results are built as CountryObject, and CountryCriteria serves as the criteria object.
    /// </summary>
    protected override DataObject GetNewDataObject()
    {
      return new CountryObject();
    }


    protected override DataObject GetNewCriteriaDataObject()
    {
      return new CountryCriteria();
    }

    /// <summary>
    /// Scales BasicDataTimeout by 1000; a setting of 20 gives 20000.
    /// </summary>
    public override int GetTimeOutValue()
    {
      return TMCServerConfig.BasicDataTimeout*1000;
    }

    #endregion
  }
}
