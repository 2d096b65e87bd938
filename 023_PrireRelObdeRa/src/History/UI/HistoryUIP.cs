/*
 * UI process that shows the change history for one data object. startFunction takes the object
 * from its arguments, builds a HistoryControl and loads the matching history records. The list
 * reloads whenever the object raises Changed, until Dispose unsubscribes.
 */
using System;
using System.Windows.Forms;
using System.Collections.Generic;
using log4net;
using PrireRel.Framework;
using static PrireRel.Framework.Statics;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Interfaces;
using PrireRel.ObdeRa;
using PrireRel.ObdeRa.Framework;
using DataObject = PrireRel.Data.DataObject;

namespace PrireRel.ObdeRa.History.UI
{
  public class HistoryUIP : BaseUIP
  {
    #region members
     private HistoryControl ctrl;
     private DataObject dataObject;
     private EntityType type;

    private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

    #endregion

    #region initialization

    public HistoryUIP()
    {
      FunctionID = "F4500";
      FunctionName = "History";
    }
    public override void startFunction()
    {
      // Passes no arguments, so the required entityObject check below throws
      // NotSupportedException.
      this.startFunction(null);
    }
    public override void startFunction(FunctionArguments args)
    {
      if (args != null && args.Contains("entityObject") && args["entityObject"] != null)
      {
        dataObject = (DataObject)args["entityObject"];
      }
      else
      {
        throw new NotSupportedException("entityObject arg required for history UIP");
      }

      // The control must exist and type must be set before UpdateData runs, because UpdateData
      // reads both.
      ctrl = new HistoryControl();
      MainControl = ctrl;

      // dataObject must implement IEntity; the cast throws otherwise.
      type = ((IEntity)dataObject).EntityType;

      UpdateData();


      #region Subscribe to data
         dataObject.Changed += DataObject_Changed;
       
      #endregion

    }

    #endregion

    #region Dispose
    public override void Dispose()
    {
      base.Dispose();
      // Unsubscribes from dataObject so it stops calling back into this disposed process.
      dataObject.Changed -= DataObject_Changed;
    }

    #endregion

    #region Bring the data

    private void DataObject_Changed(object sender, DataObjectChangedEventArgs e)
    {
      UpdateData();
    }


    private void UpdateData()
    {
      // The first call builds the filters and fetches the list. Later calls, coming from Changed,
      // only refresh the list already bound.
      if (ctrl.listViewHistory.DataList == null)
      {
        var filterList = new DataFilterList();
        int[] entityTypes = new List<int>().ToArray();
        // PatientRecord matches two entityType values and Person matches one. Any other type
        // leaves the array empty, so only the entityId filter applies.
        switch (type)
        { 
          
          case EntityType.PatientRecord:
            entityTypes = new int[] {
								int.Parse("10"),
								20
                    };
            break;

          case EntityType.Person:
            entityTypes = new int[] {
								30
                    };
            break;
        }

        if (entityTypes.Length > 0)
        {
          filterList.Add(new SingleFieldMultiValueFilter("entityType", entityTypes));
        }

        filterList.Add(new SingleFieldFilter("entityId", dataObject.UniqueKey));
        ctrl.listViewHistory.DataList = PrireRel.ObdeRa.Data.DataManagerFactory.historyDataManager.GetDataList(filterList);
      }
      else
      {
        ctrl.listViewHistory.DataList.Refresh();
      }

    }
    #endregion
  }
}
