/*
 * Hosts a separate UI process inside a panel so it can serve as one answer in a dynamic
 * questionnaire. LaunchUIPs raises UIPLaunchRequest to start the process named by FunctionID in
 * the panel. The listener reports a host process and a guid, from which the child process is
 * fetched into UIP. IsInputValid, SetAnswer and InvokeSave then delegate to that process as an
 * IDynamicSchemaUIP, and InvokeSave stores the saved string in State, which GetAnswers returns.
 * The expected order is Initialize, then LaunchUIPs, then the load, validate and save calls.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using PrireRel.CybeTor.DynamicSchema.BM;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;


namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
	/// <summary>
	/// Summary description for DynamicUIPHost.
	/// </summary>
	public class DynamicUIPHostBase : System.Windows.Forms.UserControl, ICustomAnswerControlEx
	{
        private PrireRel.Controls.Panel panelUIPHost;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;
        private bool _isDesignMode;
        /// <summary>
        /// Serialized answer string, filled by InvokeSave and returned by GetAnswers.
        /// </summary>
        private string _state;

        private Interfaces.IPatient _patient;
        private PrireRel.CybeTor.Journal.BM.Model.InterventionItem _intervention;
        private PrireRel.CybeTor.Journal.BM.Model.ResultItem _result;
        private string _functionID;
        /// <summary>
        /// Child process started by LaunchUIPs; stays null after a failed launch or in design mode.
        /// </summary>
        private IUIProcess _UIP;

        public string SKSCode;

        public event EventHandler ValidStateChanged;
        public event EventHandler DirtyStateChanged;
        public event UIPLaunchEventHandler UIPLaunchRequest;
        public event SchemaDataRequestEventHandler SchemaDataRequest;

        /// <summary>
        /// Chains to the parameterless constructor so the designer components exist before
        /// FunctionID is stored.
        /// </summary>
        public DynamicUIPHostBase(string funcId):this()
        {
            this.FunctionID = funcId;
        }

        public DynamicUIPHostBase()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

        protected void OnRequestFocus(System.Windows.Forms.Control ctl, int x, int y)
        {
            if (this.RequestFocus != null)
            {
                RequestFocusEventArgs e = new RequestFocusEventArgs();
                e.Control = ctl;
                e.X = x;
                e.Y = y;
                this.RequestFocus(this, e);
            }
        }

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{

            this.panelUIPHost = new PrireRel.Controls.Panel();
            this.SuspendLayout();
            // 
            // panelUIPHost
            // 
            this.panelUIPHost.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelUIPHost.Location = new System.Drawing.Point(0, 0);
            this.panelUIPHost.Name = "panelUIPHost";
            this.panelUIPHost.Size = new System.Drawing.Size(600, 372);
            this.panelUIPHost.TabIndex = 0;
            // 
            // DynamicUIPHostBase
            // 
            this.Controls.Add(this.panelUIPHost);
            this.Name = "DynamicUIPHostBase";
            this.Size = new System.Drawing.Size(600, 372);
            this.ResumeLayout(false);

		}
        #endregion

        #region Property Accessors

        public bool IsDesignMode
        {
            get { return _isDesignMode; }
            set { _isDesignMode = value; }
        }

        public event EventHandler RequestFocus;

        public string State
        {
            get { return _state; }
            set { _state = value; }
        }

        public PrireRel.Interfaces.IPatient Patient
        {
	        get { return _patient; }
	        set { _patient = value; }
        }

        /// <summary>
        /// Fetched from the container on first read and cached. If the container returns nothing or
        /// another type, the field stays null and is requested again on the next read.
        /// </summary>
        public PrireRel.CybeTor.Journal.BM.Model.InterventionItem Intervention
        {
            get 
            { 
                if (_intervention == null)
                {
                    _intervention = this.OnSchemaDataRequest("interventionItem") as PrireRel.CybeTor.Journal.BM.Model.InterventionItem;
                }
            
                return _intervention; 
            }
	        set { _intervention = value; }
        }

        public PrireRel.CybeTor.Journal.BM.Model.ResultItem Result
        {
	        get { return _result; }
	        set { _result = value; }
        }

        public string FunctionID
        {
	        get { return _functionID; }
	        set { _functionID = value; }
        }

        public PrireRel.CybeTor.Framework.IUIProcess UIP
        {
	        get { return _UIP; }
	        set { _UIP = value; }
        }


        #endregion

        #region ICustomAnswerControl Members

        /// <summary>
        /// Returns one Answer keyed by SKSCode whose value is State; State stays null until
        /// InvokeSave has run.
        /// </summary>
        public Hashtable GetAnswers()
        {
            Answer ans = new Answer();
            ans.SKSCode = this.SKSCode;
            ans.Key = ans.SKSCode;
            ans.Value = this.State;

            return new Hashtable{{ans.Key,ans}};
        }

        #endregion

        #region ICustomAnswerControl Members

        /// <summary>
        /// Handles only SKSCode, Width and Height. An SKSCode property overrides the answer's code
        /// and is written back to it, and sizes go to both the panel and the control. Any value
        /// that fails to parse is ignored.
        /// </summary>
        public virtual void Initialize(DQAnswer ans)
        {
            this.SKSCode = ans.SKSCode;
            if (ans.AnswerControlProperties["SKSCode"] != null)
            {
                try
                {
                    this.SKSCode = (string)ans.AnswerControlProperties["SKSCode"];
                    ans.SKSCode = this.SKSCode;
                }
                catch (Exception)
                {
                }
            }

            if (ans.AnswerControlProperties["Width"] != null)
            {
                try
                {
                    int width = int.Parse((string)ans.AnswerControlProperties["Width"]);
                    this.panelUIPHost.Width = width;
                    this.Width = width;

                }
                catch (Exception) { }
            }

            if (ans.AnswerControlProperties["Height"] != null)
            {
                try
                {
                    int height = int.Parse((string)ans.AnswerControlProperties["Height"]);
                    this.Height = height;
                    this.panelUIPHost.Height = height;
                }
                catch (Exception) { }
            }


        }

        /// <summary>
        /// Returns null in design mode, when nobody handles UIPLaunchRequest, when the handler
        /// leaves HostUIP null, or when anything throws; the exception is only written to the
        /// console. Otherwise the launched process is looked up as a child of HostUIP by the guid
        /// the handler set.
        /// </summary>
        protected virtual IUIProcess LaunchFunction(string funcId, System.Windows.Forms.ScrollableControl viewPort, FunctionArguments args)
        {
            if (IsDesignMode) return null;

            IUIProcess uip = null;
            try
            {
                if (this.UIPLaunchRequest != null)
                {
                    UIPLaunchRequestEventArgs e = new UIPLaunchRequestEventArgs(funcId, viewPort, args);
                    this.UIPLaunchRequest(this, e);

                    if (e.HostUIP != null)
                    {
                        uip = e.HostUIP.GetChildProcess(e.GuidLaunchedUIP);
                    }

                    return uip;
                }
            }
            catch (Exception ex)
            {
                System.Console.Write(ex);
            }

            return null;
        }


        /// <summary>
        /// In design mode only a placeholder label appears. Otherwise the process is launched with
        /// SKSCode as its only argument. On success its dirty changes are forwarded; on failure an
        /// error label fills the panel.
        /// </summary>
        public virtual void LaunchUIPs()
        {
            
            if (this.IsDesignMode)
            {
                this.ShowDesignMode();
                return;
            }


            FunctionArguments args = new FunctionArguments();
            args["SKSCode"] = this.SKSCode;

            this.UIP = this.LaunchFunction(this.FunctionID, this.panelUIPHost, args);
            if (this.UIP != null)
            {
                this.UIP.DirtyStateChanged += new EventHandler(uip_DirtyStateChanged);
            }
            else
            {
                this.ShowError();
            }
        }

        /// <summary>
        /// Marks a failed launch with a red panel and border, plus a centred label naming
        /// FunctionID inside 4 pixels of padding.
        /// </summary>
        private void ShowError()
        {
            this.panelUIPHost.BackColor = System.Drawing.Color.Red;
            this.panelUIPHost.BorderColor = System.Drawing.Color.Red;
            this.panelUIPHost.BorderWidth = 1;
            this.panelUIPHost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            System.Windows.Forms.Label l = new Label();
            l.Text = this.FunctionID + " launch unsuccessful.";
            l.TextAlign = ContentAlignment.MiddleCenter;
            l.Dock = DockStyle.Fill;
            this.panelUIPHost.DockPadding.All = 4;
            this.panelUIPHost.Controls.Add(l);
        }


        /// <summary>
        /// Same layout as the error display but without the red background.
        /// </summary>
        private void ShowDesignMode()
        {
            this.panelUIPHost.BorderColor = System.Drawing.Color.Red;
            this.panelUIPHost.BorderWidth = 1;
            this.panelUIPHost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            System.Windows.Forms.Label l = new Label();
            l.Text = this.FunctionID + " preview not available.";
            l.TextAlign = ContentAlignment.MiddleCenter;
            l.Dock = DockStyle.Fill;
            this.panelUIPHost.DockPadding.All = 4;
            this.panelUIPHost.Controls.Add(l);
        }

        private void uip_DirtyStateChanged(object sender, EventArgs e)
        {
            this.OnDirtyStateChange();
        }

        /// <summary>
        /// Casts UIP directly, so it needs a launched process implementing IDynamicSchemaUIP; the
        /// returned string becomes State.
        /// </summary>
        public virtual void InvokeSave()
        {
            if (!this.IsDesignMode)
            {
                this.State = ((IDynamicSchemaUIP)this.UIP).DynamicDataSave(this.Intervention);
            }
        }

        /// <summary>
        /// Loads the stored answer string into the process together with the intervention and
        /// result; a missing process, or one that is not an IDynamicSchemaUIP, is skipped.
        /// </summary>
        public virtual void SetAnswer(Answer answer)
        {
            if (!this.IsDesignMode)
            {
                if (this.UIP is IDynamicSchemaUIP)
                {
                    ((IDynamicSchemaUIP)this.UIP).DynamicDataLoad(this.Intervention, this.Result, (string)answer.Value);
                }
            }
        }

        /// <summary>
        /// Design mode counts as valid; with no launched process the answer is invalid.
        /// </summary>
        public virtual bool IsInputValid()
        {
            if (this.IsDesignMode)
            {
                return true;
            }
            else
            {
                if (this.UIP == null) return false;
                return ((IDynamicSchemaUIP)this.UIP).DynamicIsValid();
            }


        }

        #endregion

        public Type PropertyHelperType
        {
            get { return null; }
        }

        /// <summary>
        /// Each dirty change is also announced as a possible validity change, both with null event
        /// data.
        /// </summary>
        private void OnDirtyStateChange()
        {
            if (this.DirtyStateChanged != null)
            {
                this.DirtyStateChanged(this, null);
            }

            if (this.ValidStateChanged != null)
            {
                this.ValidStateChanged(this, null);
            }
        }

        /// <summary>
        /// Returns the listener's data for the key, or null when nobody handles SchemaDataRequest.
        /// </summary>
        protected object OnSchemaDataRequest(string key)
        {
            if (this.SchemaDataRequest != null)
            {
                PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View.SchemaDataRequestEventArgs re =
                    new PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View.SchemaDataRequestEventArgs();
                re.key = key;

                this.SchemaDataRequest(this, re);

                return re.data;
            }
            return null;
        }

        /// <summary>
        /// Applies only when the child is a PatientJournalContextUIPBase with a current result
        /// item. Among the intervention's results with the same SKS code, it picks the latest whose
        /// documented date is on or before time. Only the date part is compared, so an item
        /// documented later on that same day still qualifies. If none qualify, the first match in
        /// list order stays. For time on the 10th, dates 5th, 12th, 8th give the 8th; dates 12th,
        /// 15th give the 12th.
        /// </summary>
        public void PickResultItem(DateTime time)
        {
            try
            {
                if (this.UIP is PatientJournalContextUIPBase)
                {
                    if (((PatientJournalContextUIPBase)this.UIP).CurrentResultItem != null)
                    {
                        string resultSKSCode = ((PatientJournalContextUIPBase)this.UIP).CurrentResultItem.SKSCode;
                        ResultItem bestMatch = null;

                        foreach (ResultItem ri in this.Intervention.Results)
                        {
                            if (ri.SKSCode == resultSKSCode)
                            {
                                if (bestMatch == null) bestMatch = ri;
                                // Because of <=, the later item in the list wins when dates are
                                // equal.
                                if (ri.Status.Documented.Date <= time && (bestMatch.Status.Documented.Date > time || bestMatch.Status.Documented.Date <= ri.Status.Documented.Date))
                                {
                                    bestMatch = ri;
                                }
                            }
                        }

                        // Null only when no result shares the SKS code; otherwise the choice is
                        // sent to the process as newResultItem.
                        if (bestMatch != null)
                        {
                            FunctionArguments args = new FunctionArguments();
                            args["newResultItem"] = bestMatch;
                            ((PatientJournalContextUIPBase)this.UIP).NotifyEnvironmentChange(args);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Failures, such as a null intervention, are only written to the console.
                System.Console.Write(ex);
            }
        }
    }
}
