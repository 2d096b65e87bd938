/*
 * Shows a "CAVE" header over a panel that hosts the M51_A function for one patient, and works out
 * whether that patient has a CAVE diagnosis. UpdateControl drives the flow: it scans the patient's
 * diagnoses through a continuation business manager, stores the result in HasCave and on the
 * patient, then builds a journal filter and either launches M51_A into PanelMain or hands the
 * existing instance the new arguments. HasCave raises CAVEChanged, marking the first raise after a
 * patient change as forced. Saving the business manager reruns UpdateControl, and Dispose detaches
 * that handler and closes the launched function.
 */
using log4net;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Framework;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Filters;
using PrireRel.CybeTor.Journal.BM.Filters.JournalKlassFilters;
using PrireRel.CybeTor.Journal.BM.Filters.JournalStatusFilters;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Patient.DL;
using Statics = PrireRel.CybeTor.Framework.Statics;

namespace PrireRel.CybeTor.Patient.UI
{
    public class FindPatientsUIP
    {
        
    }
}
namespace PrireRel.CybeTor.Patient.UI
{
	/// <summary>
	/// Summary description for ControlPatientCAVE.
	/// </summary>
	public class ControlPatientCAVE : System.Windows.Forms.UserControl, IPatientControl
	{
        /// <summary>
        /// Cave is the new HasCave value; forceselect is true only on the first raise after a
        /// patient change.
        /// </summary>
        public delegate void CaveChangedEventHandler(bool Cave, bool forceselect);
        public event CaveChangedEventHandler CAVEChanged;

		/// <summary>
		/// Backing field of HasCave; setting it directly raises no CAVEChanged.
		/// </summary>
		public bool _HasCave;
		
		/// <summary>
		/// Decides the forceselect flag of the next CAVEChanged; UpdateControl sets it again when
		/// the patient id differs from the one DataObjectSynced recorded.
		/// </summary>
		private bool firsttimecave = true;
		internal Label Label1;
		internal Panel PanelMain;
		private PatientObject patient;
		/// <summary>
		/// Id recorded by DataObjectSynced and compared in UpdateControl to detect a switch to
		/// another patient.
		/// </summary>
		private int PatientId;
		private ContinuationBusinessManager cbm;
		/// <summary>
		/// Patient object the current cbm was created for, compared by reference to know when cbm
		/// must be replaced.
		/// </summary>
		private PrireRel.Interfaces.IPatient cbmPatient;
		private DiagnosisStatusFilter dsf;
		private const string CONST_FILTER_CLASS_ARGS_KEY = "filterClass";
		private System.ComponentModel.IContainer components;
		/// <summary>
		/// Id of the launched M51_A function; Guid.Empty means nothing has been launched yet or
		/// Dispose has closed it.
		/// </summary>
		private Guid guid = Guid.Empty;
		public ControlPatientCAVE()
		{
			InitializeComponent();
		}
		/// <summary>
		/// Every set raises CAVEChanged, even when the value does not change, so listeners see a
		/// refresh on each UpdateControl.
		/// </summary>
		public bool HasCave
		{
			get
			{
				return _HasCave;
			}
			set
			{
				_HasCave = value;
				if (firsttimecave) 
				{
					if (CAVEChanged != null)
					{
						CAVEChanged.Invoke(value, true);
					}
					firsttimecave = false;
				} else {
					if (CAVEChanged != null)
					{
						CAVEChanged.Invoke(value, false);
					}
				}
			}
		}
		public System.Windows.Forms.Form ParentFormForDispose;

		/// <summary>
		/// Handlers added here are discarded, so this control never raises the event.
		/// </summary>
		public event EventHandler ContentChangedEvent
		{
			add { }
			remove { }
		}

        public event EventHandler RequestGlobalRefresh
        {
            add { }
            remove { }
        }

        /// <summary>
        /// Sets HasCave to true when at least one diagnosis has status code "TMTABA01" and SKS code
        /// "TMTAR07", and false otherwise, including when there are no diagnoses.
        /// </summary>
        private void GetJournalEntries(PrireRel.Interfaces.IPatient P)
		{
			List<DiagnoseItem> searchResultDiagnosis = new List<DiagnoseItem>();
			// The business manager is created and subscribed once per patient object. Dispose removes the
			// CommitDone handler.
			if (cbm == null || !ReferenceEquals(cbmPatient, P))
			{
				if (cbm != null)
				{
					// Detach from the previous manager first so its commits no longer refresh this
					// control.
					cbm.CommitDone -= cbm_CommitDone;
				}
				cbm = BusinessManagers.continuationBusinessManager(P);
				cbm.CommitDone += cbm_CommitDone;
				cbmPatient = P;

            }

			foreach (DiagnoseItem item in cbm.Diagnoses)
			{
				if (item.Status.SKScode.Equals("TMTABA01"))
				{
					if (item.SKSCode.Equals("TMTAR07"))
					{
						searchResultDiagnosis.Add(item);
						continue;
					}
				}
			}
			HasCave = (searchResultDiagnosis.Count > 0);
		}

		/// <summary>
		/// Reloads the control for the last patient shown, so a commit updates HasCave and the
		/// hosted view.
		/// </summary>
		private void cbm_CommitDone(object sender, EventArgs e)
		{
            if (this.patient != null)
            {
                UpdateControl(this.patient);
            }
        }

		/// <summary>
		/// GetJournalEntries must run before P.HasCave is copied, since it is what sets HasCave for
		/// this patient.
		/// </summary>
		public void UpdateControl(PatientObject P)
		{
            Enabled = true;
            if (PatientId != P.PatientId)
            {
                firsttimecave = true;
            }
            GetJournalEntries(P);
            P.HasCave = HasCave;
			patient = P;

			if (patient != null)
			{
                // The filter keeps items that pass the diagnosis status filter and the hidden-line
                // filter, match one of the status filters, and pass the CaveFilter.
                IJournalItemFilter IF = new JournalItemFilterAND();
                
                InProgressFilter UIPF = new InProgressFilter();
                CompletedFilter RIPF = new CompletedFilter();
                InPlanningFilter PIPF = new InPlanningFilter();
                CancelledFilter CLIF = new CancelledFilter();
                // Cancelled and marked-as-error entries are in the OR list but disabled.
                CLIF.Enabled = false;
                MarkedAsErrorFilter MLIF = new MarkedAsErrorFilter();
                MLIF.Enabled = false;

                HiddenLinesFilter HLF = new HiddenLinesFilter();
                HLF.ShowHiddenLines = false;

                dsf = new DiagnosisStatusFilter();
				IF.Add(dsf);
                IF.Add(HLF);

                IF.Add(new JournalItemFilterOR()
                    .AddRange(new IJournalItemFilter[] {
                        UIPF
                       ,PIPF
                       ,RIPF
                       ,CLIF
                       ,MLIF
                       
                    }));

                IF.Add(new JournalItemFilterOR()
                    .AddRange(new IJournalItemFilter[] {
                    new CaveFilter()
                   }));

                // args carries the filter under "filterClass" and the patient under
                // "patientObject" for M51_A.
                Framework.FunctionArguments args = new FunctionArguments();
                args[CONST_FILTER_CLASS_ARGS_KEY] = IF;

                args["patientObject"] = this.patient;

                LaunchFunctionEventAgrs arg = new LaunchFunctionEventAgrs("M51_A", false, null, args);
                arg.ViewPort = PanelMain;

                // The first call launches M51_A inside PanelMain; later calls reuse that instance
                // and only pass it the new arguments.
                if (this.guid == Guid.Empty)
                {
                    guid = Statics.UIPLinker.LaunchUIP(this.ParentForm, arg);
                }
                else
                {
                    BaseUIP uip = Statics.UIPLinker.getUIP(guid);
                    if (uip != null)
                    {
                        uip.NotifyEnvironmentChange(args);
                    }
                }
			}
		}

        public void UpdateDataObject(ref PatientObject P)
		{
		}

		/// <summary>
		/// Records the synced patient's id so the next UpdateControl for another patient resets the
		/// first-time flag.
		/// </summary>
		public void DataObjectSynced(ref PatientObject P)
		{
            Enabled = true;
            PatientId = P.PatientId;
		}

        #region Component Designer generated code

        #region Dispose

        /// <summary>
        /// Unhooks the commit handler whether or not disposing is true, then closes the hosted
        /// function and clears guid so it is not closed twice.
        /// </summary>
        protected override void Dispose(bool disposing)
		{
            if (cbm != null)
            {
                cbm.CommitDone -= cbm_CommitDone;
            }
			if (disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			if (guid != Guid.Empty)
			{
				BaseUIP uip = Statics.UIPLinker.getUIP(this.guid);
				if (uip != null)
				{
					uip.Close();
				}
				this.guid = Guid.Empty;
			}
			base.Dispose(disposing);
		}

		#endregion

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.Label1 = new Label();
			this.PanelMain = new Panel();
			this.SuspendLayout();
			//
			//Label1
			//
			this.Label1.BackColor = Color.FromArgb(55, 188, 254);
			this.Label1.Dock = DockStyle.Top;
			this.Label1.FlatStyle = FlatStyle.Flat;
			this.Label1.Font = new Font("Verdana", 8.25f, FontStyle.Bold);
			this.Label1.ForeColor = Color.White;
			this.Label1.Location = new Point(0, 0);
			this.Label1.Name = "Label1";
			this.Label1.Size = new Size(517, 16);
			this.Label1.TabIndex = 41;
			this.Label1.Text = "CAVE";
			this.Label1.TextAlign = ContentAlignment.MiddleLeft;
			//
			//PanelMain
			//
			this.PanelMain.Dock = DockStyle.Fill;
			this.PanelMain.Location = new Point(0, 16);
			this.PanelMain.Name = "PanelMain";
			this.PanelMain.Size = new Size(517, 276);
			this.PanelMain.TabIndex = 43;
			//
			//ControlPatientCAVE
			//
			this.AutoScaleDimensions = new SizeF(6.0F, 13.0F);
			this.AutoScaleMode = AutoScaleMode.Font;
			this.Controls.Add(this.PanelMain);
			this.Controls.Add(this.Label1);
			this.Name = "ControlPatientCAVE";
			this.Size = new Size(517, 292);
			this.ResumeLayout(false);

		}
		#endregion
	}
}
