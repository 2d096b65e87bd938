/*
 * Shows a questionnaire loaded from XML and stores the selected answers as a result item on an
 * intervention. InitSchema must be called first: it builds the QuestionsPanel, records the
 * patient, intervention and result code, and fills the panel from the intervention's latest
 * result. SaveResultItem reads back one chosen key per code inside an edit session, appends a new
 * result item to the intervention, commits and reloads. FieldChanged just forwards the panel's own
 * change event.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View
{
	using System;
	using System.Drawing;
	using System.Collections;
	using System.ComponentModel;
	using System.Windows.Forms;
	using System.IO;

	using PrireRel.Data;
	using PrireRel.Controls;
	using PrireRel.Interfaces;
	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;
	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls;
	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
	using PrireRel.CybeTor.DynamicSchema.BM;
	using PrireRel.CybeTor.Journal.BM;
	using PrireRel.CybeTor.Journal.BM.Model;

	public class DynamicJournalSchema : System.Windows.Forms.UserControl
	{
		private System.ComponentModel.Container components = null;
		internal PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View.QuestionsPanel ctrlDQ;
		internal System.Windows.Forms.Panel panelQuestions;

		private string _interventionSKSCode = null;
		private string _resultSKSCode = null;
		private IPatient _patient;
		private InterventionItem _intervention;

		public event EventHandler FieldChanged;

		public DynamicJournalSchema()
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

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.panelQuestions = new System.Windows.Forms.Panel();
			this.SuspendLayout();
			// 
			// panelQuestions
			// 
			this.panelQuestions.AutoScroll = true;
			this.panelQuestions.BackColor = System.Drawing.Color.White;
			this.panelQuestions.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelQuestions.Location = new System.Drawing.Point(0, 0);
			this.panelQuestions.Name = "panelQuestions";
			this.panelQuestions.Size = new System.Drawing.Size(712, 336);
			this.panelQuestions.TabIndex = 1;
			// 
			// DynamicJournalSchema
			// 
			this.Controls.Add(this.panelQuestions);
			this.Name = "DynamicJournalSchema";
			this.Size = new System.Drawing.Size(712, 336);
			this.ResumeLayout(false);

		}
		#endregion

		private string InterventionSKSCode
		{
			set
			{
				this._interventionSKSCode = value;
			}
			get
			{
				return this._interventionSKSCode;
			}
		}

		private string ResultSKSCode
		{
			set
			{
				this._resultSKSCode = value;
			}
			get
			{
				return this._resultSKSCode;
			}
		}

		private IPatient Patient
		{
			set
			{
				this._patient = value;
			}
			get
			{
				return this._patient;
			}
		}

		private InterventionItem Intervention
		{
			set
			{
				this._intervention = value;
			}
			get
			{
				return this._intervention;
			}
		}

		public void InitSchema(IPatient patient, System.IO.Stream xmlStream, InterventionItem intervention, string resultSKSCode)
		{
			try
			{
				ctrlDQ = new QuestionsPanel();
				ctrlDQ.Dock = DockStyle.Fill;
				// The panel is loaded before stored answers are applied, because LoadResultItem
				// iterates the panel's SksCodesCollection.
				ctrlDQ.LoadXML(xmlStream);
				panelQuestions.Controls.Add(ctrlDQ);

				this.Patient = patient;
				InterventionSKSCode = intervention.SKSCode;
				ResultSKSCode = resultSKSCode;
				Intervention = intervention;

				LoadResultItem();
				
				// Subscribed after the answers are loaded, so any FieldChanged raised while the
				// saved result is applied is not forwarded.
				ctrlDQ.FieldChanged += new EventHandler(ctrlDQ_FieldChanged);
			}
			catch (Exception e)
			{
				// The error is shown to the user and then rethrown, so the caller still sees the
				// failure.
				MessageBox.Show(e.Message);
				throw;
			}
		}

		public void SaveResultItem()
		{
			if(Intervention == null)
				throw (new NullReferenceException("Intervention is null (save)"));

			ContinuationBusinessManager cbm = BusinessManagers.continuationBusinessManager(this.Patient);
			cbm.Edit();
			try
			{
				ResultItem ri = cbm.createResultItem(this.ResultSKSCode);
				// For each code, the first answer with that code whose Value is true supplies the
				// key. Codes with no true answer are left out of the result item, and any non-bool
				// Value aborts the whole save.
				foreach (string sksCode in ctrlDQ.SksCodesCollection)
				{
					string key = "";
					foreach (PrireRel.CybeTor.DynamicSchema.BM.Answer ans in ctrlDQ.GetAnswers())
					{
						if(ans.SKSCode.Equals(sksCode))
						{
							if(ans.Value is bool)
							{
								if((bool)ans.Value)
								{
									key = ans.Key;
									break;
								}
							}
							else
							{
								throw (new ArgumentOutOfRangeException("answer value is not bool. unsupported type"));
							}
						}
					}

					if(key.Length>0)
					{
						ri.addString(sksCode, key);
					}
				}
				this.Intervention.Results.Add(ri);
				cbm.Commit();
			}
			catch(Exception e)
			{
				Console.Write(e);
				// The edit session is cancelled only if it is still open, and then the exception
				// is rethrown.
				if(cbm.InEditMode)
					cbm.Cancel();
				throw;
			}

			// Reloads from the newly appended item so the panel shows what was stored.
			LoadResultItem();
		}

		private void LoadResultItem()
		{
			if(Intervention == null)
				throw (new NullReferenceException("Intervention is null (load)"));

			if(Intervention.Results != null && Intervention.Results.Count > 0)
			{
				// Only the most recent result item is shown; earlier ones are kept but not read.
				ResultItem lastResult = Intervention.Results[Intervention.Results.Count-1];
				ArrayList alAnswers = new ArrayList();

				foreach (string sksCode in ctrlDQ.SksCodesCollection)
				{
					string key = lastResult.getStringValue(sksCode);
					System.Console.WriteLine("{0} {1}",sksCode, key);
					Answer a = new Answer();
					a.SKSCode =sksCode;
					a.Key = key;
					// Marks each code's stored key as true, the reverse of the bool-to-key mapping
					// in SaveResultItem. For a code absent from the result, the key is whatever
					// getStringValue returns.
					a.Value = true;
					alAnswers.Add(a);
				}
				ctrlDQ.SetAnswers(alAnswers);
			}
		}

		private void ctrlDQ_FieldChanged(object sender, EventArgs e)
		{
			if(FieldChanged!=null)
			{
				FieldChanged(sender,e);
			}
		}
	}
}
