using System;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.CybeTor.Clinic.DL;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.Controls
{
	/// <summary>
	/// Shows the chosen clinic in a read-only text box; the button beside it opens the clinic
	/// finder (Framework.Statics.FormFindClinics, set by the client's start) to choose another.
	/// </summary>
	public class ClinicSelector : UserControl
	{
		public delegate void ClinicChangedEventHandler(object sender, ClinicChangedEventArgs args);

		public event ClinicChangedEventHandler ClinicChanged;

		private const string LABEL_NO_CLINIC = "Vælg en klinik";

		private ClinicObject clinic;
		private System.Windows.Forms.TextBox textBoxClinic;
		private System.Windows.Forms.Button buttonClinic;

		public ClinicSelector()
		{
			InitializeComponent();
			ShowClinic();
		}

		private void InitializeComponent()
		{
			this.textBoxClinic = new System.Windows.Forms.TextBox();
			this.buttonClinic = new System.Windows.Forms.Button();
			this.SuspendLayout();
			this.textBoxClinic.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
			this.textBoxClinic.Location = new System.Drawing.Point(0, 0);
			this.textBoxClinic.Name = "textBoxClinic";
			this.textBoxClinic.ReadOnly = true;
			this.textBoxClinic.Size = new System.Drawing.Size(130, 20);
			this.textBoxClinic.TabIndex = 0;
			this.textBoxClinic.DoubleClick += new EventHandler(this.buttonClinic_Click);
			this.buttonClinic.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.buttonClinic.Location = new System.Drawing.Point(132, 0);
			this.buttonClinic.Name = "buttonClinic";
			this.buttonClinic.Size = new System.Drawing.Size(28, 20);
			this.buttonClinic.TabIndex = 1;
			this.buttonClinic.Text = "...";
			this.buttonClinic.Click += new EventHandler(this.buttonClinic_Click);
			this.Controls.Add(this.textBoxClinic);
			this.Controls.Add(this.buttonClinic);
			this.Name = "ClinicSelector";
			this.Size = new System.Drawing.Size(162, 20);
			this.ResumeLayout(false);
			this.PerformLayout();
		}

		/// <summary>
		/// The chosen clinic, or null. Every set raises ClinicChanged.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public ClinicObject Clinic
		{
			get { return clinic; }
			set
			{
				clinic = value;
				ShowClinic();
				if (ClinicChanged != null)
				{
					ClinicChanged(this, new ClinicChangedEventArgs(clinic));
				}
			}
		}

		/// <summary>
		/// The id of the chosen clinic; setting it fetches the clinic from the clinic data manager.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public int? ClinicId
		{
			get { return clinic == null ? (int?)null : clinic.ClinicId; }
			set
			{
				if (!value.HasValue)
				{
					Clinic = null;
				}
				else
				{
					Clinic = DataManagerFactory.ClinicDataManager.GetObjectByID(value.Value.ToString()) as ClinicObject;
				}
			}
		}

		public bool ClinicSelected
		{
			get { return clinic != null; }
		}

		/// <summary>
		/// Opens the clinic finder for one clinic; Cancel keeps the current clinic.
		/// </summary>
		public void ShowClinicDialogue()
		{
			Form finder = Framework.Statics.FormFindClinics;
			if (finder == null)
			{
				finder = (Form)Activator.CreateInstance(Framework.Statics.FormFindClinicsType);
			}
			((IFindClinics)finder).MultiSelect = false;
			if (finder.ShowDialog(this) == DialogResult.OK)
			{
				// The finder leaves the chosen clinic in its Tag when it closes with OK.
				Clinic = finder.Tag as ClinicObject;
			}
		}

		/// <summary>
		/// Lets the user choose a clinic in the clinic finder and returns it; null when the
		/// finder is cancelled and no clinic was chosen before.
		/// </summary>
		public ClinicObject FetchClinic()
		{
			ShowClinicDialogue();
			return Clinic;
		}

		private void ShowClinic()
		{
			textBoxClinic.Text = clinic == null ? LABEL_NO_CLINIC : clinic.Name;
		}

		private void buttonClinic_Click(object sender, EventArgs e)
		{
			ShowClinicDialogue();
		}
	}
}
