/*
 * Binds the generic DataManager to county records as a read-only source: finds use
 * XML_COMMAND_FIND and produce CountyObject instances with CountyCriteria as criteria, while
 * requests for the create, remove or update commands throw NotSupportedException.
 */
namespace PrireRel.General
{
  #region Using Directives

  using System;
  using log4net;
  using PrireRel.Data;
  using PrireRel.Data.Filters;
  using static PrireRel.Configuration.Statics;

  #endregion

  /// <summary>
  /// Summary description for CountyManager.
  /// </summary>
  public class CountyManager : DataManager
  {
    #region Constants
    
    public const string XML_COMMAND_UPDATE           = "";
    public const string XML_COMMAND_CREATE           = "";
    public const string XML_COMMAND_REMOVE           = "";
    public const string XML_COMMAND_FIND             = "FindCounties";
    #endregion 



    #region MethodsX
    /// <summary>
    /// Logger named after this class, shared by all instances.
    /// </summary>
    private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

    protected override PrireRel.Data.XMLCommands.CreateCommand GetCreateCommand()
    {
      // Only the create path logs its message at debug level before throwing; remove and update
      // throw without logging.
      string message = "Creating counties codes not supported";
      log.Debug(message);
      throw new System.NotSupportedException(message);
    }



    protected override PrireRel.Data.XMLCommands.FindCommand GetFindCommand()
    {
      return new PrireRel.Data.XMLCommands.FindCommand(CountyManager.XML_COMMAND_FIND);
    }



    protected override PrireRel.Data.XMLCommands.RemoveCommand GetRemoveCommand()
    {
      throw new System.NotSupportedException("Deleting counties codes not supported");
    }







    protected override PrireRel.Data.XMLCommands.UpdateCommand GetUpdateCommand()
    {
      throw new System.NotSupportedException("Updating  counties codes not supported");
    }





    protected override DataObject GetNewDataObject()
    {
      return new CountyObject();
    }


    protected override DataObject GetNewCriteriaDataObject()
    {
      return new CountyCriteria();
    }

    /// <summary>
    /// Scales BasicDataTimeout by 1000, so 30 becomes 30000.
    /// </summary>
    public override int GetTimeOutValue()
    {
      return TMCServerConfig.BasicDataTimeout*1000;
    }

    #endregion
  }
}
