/*
 * A variant of the diagnoses process that runs in the patient context and can only be started with
 * arguments. After the base start, an optional "LV.ConfigName" argument selects which saved
 * list-view configuration is used before the columns are loaded and the list is rebuilt.
 */
#region Using directives

using System;

using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Properties;

#endregion

namespace PrireRel.CybeTor.Journal.UI.DiagnosesView
    {
    /// <summary>
    /// Read-only view of the patient's diagnoses.
    /// </summary>
    public class DiagnosesViewUIP : DiagnosesUIP
        {
        public DiagnosesViewUIP()
            {
            // 1. FunctionID and Title  
            FunctionID = "M51_A1";
            FunctionName = "DiagnosesViewUIP";
            setWrappingContext
            	(
	            	enumUIPContext.Patient
	        	);
            }


        #region IUIProcess Members
        public override void startFunction()
            {
				// Starting without arguments is refused with UnableToStartUIPException.
				throw new UnableToStartUIPException("parameters required for M51_A1");
            }

        public override void startFunction(FunctionArguments args)
            {
            base.startFunction(args);
            // 1. Initiate UIP controls contained in strategy controls.
			if (args.Contains("LV.ConfigName") )
				{
					// The configuration name must be set before LoadColumnConfig below, because
					// that call reads the name.
					ctrl.listViewTasks.ConfigName = args["LV.ConfigName"].ToString();
				}
				// The columns are loaded and the list rebuilt whether or not a configuration name
				// was supplied; without one, the list's current ConfigName is used.
				ctrl.listViewTasks.LoadColumnConfig();
				ctrl.listViewTasks.RebuildAll();
            }
        #endregion
        } // public class
    } // namespace
