/*
 * Hosts the growth chart screen of a patient journal. It loads height measurements from the
 * intervention's result items into ctrlGrowthChart. It also handles saving, approving and
 * printing, and it creates, edits and deletes entries through the M4016_1 function. Each
 * measurement is stored as its own ResultItem through GrowthChartDataObject.CreateResultItem. The
 * chart itself is a separate ResultItem with code "TMTDJ", and the latest one becomes
 * CurrentResultItem. The intervention must be taken from the arguments before InitUIP runs,
 * because LoadData reads it. Print needs CurrentResultItem and otherwise does nothing.
 */
using System;
using System.Windows.Forms;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.CybeTor.Journal.UI.GrowthChart.ChartGenerators;
using PrireRel.CybeTor.Controls.Graph;
using System.Reflection;
using log4net;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.BM;

namespace PrireRel.CybeTor.Journal.UI.GrowthChart
{
	/// <summary>
	/// 
	/// </summary>
	public class GrowthChartUIP : PatientJournalContextUIPBase
	{

		ctrlGrowthChart ctrl;
		InterventionItem intervention;

		private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		

		/// <summary>
		/// 
		/// </summary>
		public GrowthChartUIP()
		{
      this.FunctionID = "M4016";
			this.FunctionName = "VÆKST OG HØJDE DIAGRAM";
      this.setWrappingContext(enumUIPContext.PatientJournal);
		}

		/// <summary>
		/// 
		/// </summary>
		public override void startFunction()
		{
			base.startFunction ();
			InitUIP();	
		}

		/// <summary>
		/// 
		/// </summary>
		/// <param name="args"></param>
		public override void startFunction(FunctionArguments args)
		{
			base.startFunction (args);

			// The intervention comes only from the arguments. Without it, LoadData shows no
			// measurements and SaveSchema saves nothing.
			if(args != null && args.Contains(CONST_INTERVENTION_OBJECT_KEY))
			{
				intervention = args[CONST_INTERVENTION_OBJECT_KEY] as InterventionItem;
			}

			InitUIP();
			// The "print" argument starts a full print right after loading, before the handlers
			// below are swapped. It relies on CurrentResultItem having been set by LoadData.
			if( args.Contains("print") )
				Print( false );
			// InitUIP hooks OnPrint to the same menu item; it is replaced here so one click runs
			// only the full Print.
			this.MenuItemPrint.Click -= new EventHandler(this.OnPrint);
			this.MenuItemPrint.Click += new EventHandler(this.MenuItemPrint_Click);

			// View-only mode applies only when the argument is a bool that is true; any other
			// value leaves editing enabled.
			if (args.Contains("viewOnly") && args["viewOnly"] is bool && (bool)args["viewOnly"])
			{
				this.ctrl.SetAsViewOnly();
				this.MenuItemCreate.Enabled = false;
				this.MenuItemDelete.Enabled = false;
				this.MenuItemSave.Enabled = false;
				this.MenuItemApprove.Enabled = false;
			}
		}

		private void MenuItemPrint_Click(object sender, System.EventArgs e)
		{
			Print( false );
		}
		

		/// <summary>
		/// 
		/// </summary>
		public override System.Drawing.Size MinimumSize
		{
			get
			{
				return Statics.DefaultMinimumSize;
			}
		}

		/// <summary>
		/// 
		/// </summary>
		/// <returns></returns>
		public override bool QueryClose()
		{
			return base.QueryClose ();
		}

		/// <summary>
		/// 
		/// </summary>
		private void InitUIP()
		{
			// Each call builds a new control and subscribes the menu handlers again, so a second
			// call would make every menu click run its handler twice.
			this.ctrl = new ctrlGrowthChart();
			this.ctrl.UserId = LoggedUserProfile.UserId;
			this.MainControl = this.ctrl;

			this.MenuItemSave.Click += new EventHandler(this.OnSaveClick);
			this.MenuItemApprove.Click += new EventHandler(this.OnApprove);
			this.MenuItemClose.Click += new EventHandler(this.OnCloseClick);
			this.MenuItemPrint.Click += new EventHandler(this.OnPrint);
			this.MenuItemCreate.Enabled = false;
			this.MenuItemDelete.Enabled = false;

			this.ctrl.EditClicked += new GrowthChartEventHandler(ctrl_EditClicked);
			this.ctrl.DeleteClicked += new GrowthChartEventHandler(ctrl_DeleteClicked);
			this.ctrl.NewClicked += new EventHandler(ctrl_NewClicked);

            //show gridlines 
			ctrl.graph.GraphPane.XAxis.MajorGrid.IsVisible = true;
			ctrl.graph.GraphPane.YAxis.MajorGrid.IsVisible = true;
      
			// LoadData runs last because it fills the control created above and sets the menu
			// state.
			LoadData();
		}

		private void Print( bool preview)
		{
			// Nothing is printed until a chart result item has been saved or loaded.
			if(this.CurrentResultItem == null) return;
      
			PrireRel.Framework.ControlPrinter cp = 
				PrireRel.CybeTor.Printing.PrintHelper.GetControlPrinterForNonDynamicSchema(FunctionName, this, this.CurrentResultItem, PatientObject);
				
			//add each graph in the graphgenerator combobox
			for (int i = 0; i < ctrl.comboBoxChartType.Items.Count; i++)
			{
                // Every combo box item must be a generator, or the cast throws. Each one is
                // printed as its own graph, with its reference curves added before the data line.
                AbstractGrowthChartGenerator acg = (ChartGenerators.AbstractGrowthChartGenerator)ctrl.comboBoxChartType.Items[i];
				PrireRel.CybeTor.Controls.Graph.TMGraphControl tgc = new PrireRel.CybeTor.Controls.Graph.TMGraphControl();

                // getReferenceLines also reads the title and axis titles from the resource, so it
                // must run before getTitle and the axis title calls below.
                var reflines = acg.getReferenceLines();
                if (reflines != null) {
                    foreach (var refline in reflines) {
                        if (refline != null) {
                            tgc.GraphPane.AddCurve(refline);
                        }
                    }
                }
				
				var name = acg.getTitle();
				// A null or empty title from the resource falls back to the generator's name.
				if (name == "" || name == null)
					name = acg.name;

				tgc.GraphPane.Title.Text = name;
				
				// setData filters, sorts and converts the control's measurements into this
				// generator's points before its data line is added.
				acg.setData(ctrl.points);
				
				tgc.GraphPane.AddCurve(acg.getDataLine());
				
				tgc.GraphPane.XAxis.Title.Text = acg.getXAxisTitle() != null ? acg.getXAxisTitle() : "";
				tgc.GraphPane.YAxis.Title.Text = acg.getYAxisTitle() != null ? acg.getYAxisTitle() : "";
				tgc.Width = ctrl.graph.Width;
				tgc.Height = ctrl.graph.Height;
				
				tgc.AxisChange();
				tgc.Invalidate();

				cp.AddControl(tgc);
			}

			// The measurement list is printed after all the graphs.
			cp.AddControl(ctrl.LV);
			
			if( preview )
				cp.PrintPreview();
			else
				cp.Print();
		}

		/// <summary>
		/// 
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void OnPrint(object sender, EventArgs e)
		{
			// Prints only the graph shown on screen. startFunction with arguments swaps this
			// handler for the full Print.
			this.ctrl.graph.DoPrint();
		}

		/// <summary>
		/// 
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void ctrl_NewClicked(object sender, EventArgs e)
		{
			CreateNew();
		}

		/// <summary>
		/// 
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="obj"></param>
		private void ctrl_DeleteClicked(object sender, GrowthChartDataObject obj)
		{
			DeleteEntry(obj);
		}

		/// <summary>
		/// 
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="obj"></param>
		private void ctrl_EditClicked(object sender, GrowthChartDataObject obj)
		{
			EditEntry(obj);
		}

		/// <summary>
		/// 
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void OnCloseClick(object sender, EventArgs e)
		{
			if( this.QueryClose() )
				this.Close();
		}

		/// <summary>
		/// 
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void OnApprove(object sender, EventArgs e)
		{
      //only do approval if there is a current resultitem and that user is dentist
			if( CurrentResultItem != null && LoggedUserProfile.IsInRole( enumUserRoles.Dentist ) )
			{
				ResultItem resultItem = CurrentResultItem;
				if (resultItem == null) return;

				ContinuationBusinessManager cbm = BusinessManagers.continuationBusinessManager( PatientObject );
				// The approval sits between Edit and Commit so that the status change is saved.
				cbm.Edit();
				resultItem.Status.Approve( LoggedUserProfile.UserId );
				cbm.Commit();
			}
		}

		/// <summary>
		/// 
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void OnSaveClick(object sender, EventArgs e)
		{
			// The new chart item replaces CurrentResultItem. Without an intervention, SaveSchema
			// returns null, which clears CurrentResultItem and makes Print do nothing.
			this.CurrentResultItem = this.SaveSchema();
		}

    /// <summary>
    /// Tries to find the latest schema for the current patient journal
    /// </summary>
    /// <returns>the growthchart </returns>
    private ResultItem findLatestSchema()
    {
      ResultItem found = null;
      
      if (intervention == null)
          return null;
      
      // The "TMTDJ" item documented latest is kept, compared by calendar date only. Among items
      // documented on the same day, the first one in the list wins.
      foreach (ResultItem r in intervention.Results)
      {
        //found a Growthchart
        if (r.SKSCode.Equals("TMTDJ")) 
        {
          //first find
          if (found == null)
          {
            found = r;
          //but is this one documented later?
          } 
          else if (found.Status.Documented.Date < r.Status.Documented.Date) 
          {
            found = r;
          }
        }
      }
      return found;
    }

		/// <summary>
		/// 
		/// </summary>
		private void LoadData()
		{
			// Clear all existing data from list
			this.ctrl.ClearData();

			// Get all resultitems from intervention
            if (intervention != null) {
                foreach (ResultItem resultitem in intervention.Results) {
                    // Result items that are not measurements give null from FromResult and are
                    // skipped.
                    GrowthChartDataObject o = GrowthChartDataObject.FromResult(resultitem);
                    if (o != null) {
                        ctrl.AddDataObject(o);
                    }
                }
            }
			ctrl.redrawChart();

      ResultItem result = findLatestSchema();
      
      if( result != null )
      {
        //we cache the loaded resultobject
        this.CurrentResultItem = result;
        
        //if approved disable approve button 
        if( result.Status.isApproved )
          this.MenuItemApprove.Enabled = false;
      }
            try
            {
                // A failure in InitGraph is written to the console and logged but not rethrown, so
                // the screen still opens.
                ctrl.InitGraph(this.PatientObject.PersonCpr);
            }
            catch (Exception e)
            {
                Console.Write(e);
                log.Error("Error initiating and loading Growth Chart data", e);
            }
		}

		/// <summary>
		/// 
		/// </summary>
		/// <returns></returns>
		private ResultItem SaveSchema()
		{
			if( intervention != null )
			{
				ContinuationBusinessManager cbm = BusinessManagers.continuationBusinessManager( this.PatientObject );
				cbm.Edit();
				// The code "TMTDJ" is the one findLatestSchema looks for, so this item can be
				// found on the next load.
				ResultItem ri = cbm.createResultItem( "TMTDJ" );
				
				//add string to force creation of SchemaItem
				ri.addString( "TMTDJA001", " " );

				//add resultitem to intervention
				intervention.Results.Add( ri );
                ri.Status.SKScode = "TMTABD01";
				cbm.Commit();
				return ri;
			}
			return null;
		}

		/// <summary>
		/// 
		/// </summary>
		private void CreateNew()
		{
      // A new entry starts from empty arguments, and the dialog's result arrives in
      // OnM4016_1ReturnAfterAddNew.
      FunctionArguments fa = new FunctionArguments();
      
			//launch M4016_1
			LaunchFunctionEventAgrs lfea = new 
        LaunchFunctionEventAgrs("M4016_1", true, OnM4016_1ReturnAfterAddNew, fa);

			this.OnFunctionLaunchRequest(this, lfea);
		}

		private void OnM4016_1ReturnAfterAddNew(FunctionCompleteEventArgs fcea)
		{
			if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
			{
				// The return value must be a GrowthChartDataObject under the key
				// "growthChartDataObject"; anything else is ignored.
				GrowthChartDataObject o = fcea.ReturnValues["growthChartDataObject"] as GrowthChartDataObject;
				if(o != null)
				{
					ContinuationBusinessManager cbm = BusinessManagers.continuationBusinessManager( PatientObject );
          // The new measurement is stored as its own result item before it is shown in the chart.
          o.ResultItem = GrowthChartDataObject.CreateResultItem(o, cbm, intervention);

    			this.ctrl.AddDataObject(o);
					ctrl.redrawChart();	
				}
			}
		}

		/// <summary>
		/// 
		/// </summary>
		/// <param name="obj"></param>
		private void EditEntry(GrowthChartDataObject obj)
		{
			FunctionArguments fa = new FunctionArguments();
			fa["growthChartDataObject"] = obj;

			//launch M4016_1
			LaunchFunctionEventAgrs lfea = new LaunchFunctionEventAgrs(
				"M4016_1", true, OnM4016_1ReturnAfterEdit, fa);

			this.OnFunctionLaunchRequest(this, lfea);

		}

		private void OnM4016_1ReturnAfterEdit(FunctionCompleteEventArgs fcea)
		{
			if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
			{
				GrowthChartDataObject o = fcea.ReturnValues["growthChartDataObject"] as GrowthChartDataObject;
				if(o != null)
				{
					if (o.ResultItem != null)
					{
						// Editing replaces the stored item: the old one is invalidated, and a new
						// one is created from the edited values. An entry with no ResultItem is
						// only refreshed on screen.
						this.CBM.Invalidate( o.ResultItem );
                        o.ResultItem = GrowthChartDataObject.CreateResultItem(o, CBM, intervention);
					}

					this.ctrl.refreshListView();
					ctrl.redrawChart();
				}
			}
		}

		/// <summary>
		/// 
		/// </summary>
		/// <param name="v"></param>
		private void DeleteEntry(GrowthChartDataObject v)
		{
			// Only stored entries are invalidated. Either way, the entry is removed from the
			// control and the chart is redrawn.
			if (v.ResultItem != null)
			{
				BusinessManagers.continuationBusinessManager( PatientObject ).Invalidate( v.ResultItem );
			}

			this.ctrl.DeleteGrowthChartDataObject( v );
			ctrl.redrawChart();
		}
	}
}
