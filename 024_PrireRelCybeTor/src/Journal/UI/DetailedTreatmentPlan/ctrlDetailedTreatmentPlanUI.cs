/*
 * A Windows Forms user control for the detailed treatment plan. It shows a header label with the
 * intervention term and two group-box panels that the hosting UIP uses as viewports for child
 * functions. The input panel is docked at the bottom and the phase list panel fills the rest of
 * the space.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.Controls;

namespace PrireRel.CybeTor.Journal.UI.DetailedTreatmentPlan
{
    public class ctrlDetailedTreatmentPlanUI : System.Windows.Forms.UserControl
    {
        private PrireRel.Controls.GroupBoxPanel groupBoxPanelInputViewPort;
        private PrireRel.Controls.GroupBoxPanel groupBoxPanelListView;
        private System.Windows.Forms.ColumnHeader columnHeaderPhase;
        private System.Windows.Forms.ColumnHeader columnHeaderLocalisation;
        private System.Windows.Forms.ColumnHeader columnHeaderStatus;
        private System.Windows.Forms.ColumnHeader columnHeaderExpectedStart;
        private System.Windows.Forms.ColumnHeader columnHeaderDuration;
        private System.Windows.Forms.ColumnHeader columnHeaderDepartment;
        private System.Windows.Forms.ColumnHeader columnHeaderDoneParts;
        private System.Windows.Forms.ColumnHeader columnHeaderSchemas;
        private System.Windows.Forms.ColumnHeader columnHeaderMaterials;
        private System.Windows.Forms.ColumnHeader columnHeaderApproved;
        private System.Windows.Forms.ColumnHeader columnHeaderNote;
        private PrireRel.Controls.Label label1;
        private PrireRel.Controls.Label labelStepByStepPlanInterventionName;
		/// <summary>
		/// Disposed in Dispose when not null; InitializeComponent never assigns it.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public ctrlDetailedTreatmentPlanUI()
		{
            InitializeComponent();
        }

		/// <summary>
		/// On an explicit dispose the components container is released, then the base class
		/// disposes the child controls.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		
		/// <summary>
		/// DockPadding.Top of 30 reserves a strip for the two header labels. The input panel is
		/// docked at the bottom with height 128, so the list panel fills 392 − 30 − 128 = 234
		/// pixels, which matches its designed size.
		/// </summary>
		private void InitializeComponent()
		{
            this.groupBoxPanelInputViewPort = new PrireRel.Controls.GroupBoxPanel();
            this.groupBoxPanelListView = new PrireRel.Controls.GroupBoxPanel();
            this.columnHeaderPhase = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderLocalisation = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderStatus = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderExpectedStart = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDuration = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDepartment = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDoneParts = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderSchemas = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderMaterials = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderApproved = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderNote = new System.Windows.Forms.ColumnHeader();
            this.label1 = new PrireRel.Controls.Label();
            this.labelStepByStepPlanInterventionName = new PrireRel.Controls.Label();
            this.SuspendLayout();
            // 
            // groupBoxPanelInputViewPort
            // 
            this.groupBoxPanelInputViewPort.BackColor = System.Drawing.Color.Transparent;
            this.groupBoxPanelInputViewPort.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.groupBoxPanelInputViewPort.Font = new System.Drawing.Font("Verdana", 8F);
            this.groupBoxPanelInputViewPort.Location = new System.Drawing.Point(0, 264);
            this.groupBoxPanelInputViewPort.Name = "groupBoxPanelInputViewPort";
            this.groupBoxPanelInputViewPort.Size = new System.Drawing.Size(976, 128);
            this.groupBoxPanelInputViewPort.TabIndex = 5;
            // 
            // groupBoxPanelListView
            // 
            this.groupBoxPanelListView.BackColor = System.Drawing.Color.Transparent;
            this.groupBoxPanelListView.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBoxPanelListView.Font = new System.Drawing.Font("Verdana", 8F);
            this.groupBoxPanelListView.Location = new System.Drawing.Point(0, 30);
            this.groupBoxPanelListView.Name = "groupBoxPanelListView";
            this.groupBoxPanelListView.Size = new System.Drawing.Size(976, 234);
            this.groupBoxPanelListView.TabIndex = 6;
            // 
            // columnHeaderPhase
            // 
            this.columnHeaderPhase.Text = "Phase";
            // 
            // columnHeaderLocalisation
            // 
            this.columnHeaderLocalisation.Text = "Localisation";
            // 
            // columnHeaderStatus
            // 
            this.columnHeaderStatus.Text = "Status";
            // 
            // columnHeaderExpectedStart
            // 
            this.columnHeaderExpectedStart.Text = "Expected start";
            this.columnHeaderExpectedStart.Width = 100;
            // 
            // columnHeaderDuration
            // 
            this.columnHeaderDuration.Text = "Duration";
            // 
            // columnHeaderDepartment
            // 
            this.columnHeaderDepartment.Text = "Department";
            // 
            // columnHeaderDoneParts
            // 
            this.columnHeaderDoneParts.Text = "Done/Parts";
            // 
            // columnHeaderSchemas
            // 
            this.columnHeaderSchemas.Text = "Schemas";
            // 
            // columnHeaderMaterials
            // 
            this.columnHeaderMaterials.Text = "Materials";
            // 
            // columnHeaderApproved
            // 
            this.columnHeaderApproved.Text = "Approved";
            // 
            // columnHeaderNote
            // 
            this.columnHeaderNote.Text = "Note";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label1.Location = new System.Drawing.Point(2, 5);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(111, 16);
            this.label1.TabIndex = 7;
            this.label1.Text = "Step by step plan for:";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // labelStepByStepPlanInterventionName
            // 
            this.labelStepByStepPlanInterventionName.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.labelStepByStepPlanInterventionName.BackColor = System.Drawing.Color.Transparent;
            this.labelStepByStepPlanInterventionName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelStepByStepPlanInterventionName.Location = new System.Drawing.Point(111, 2);
            this.labelStepByStepPlanInterventionName.Name = "labelStepByStepPlanInterventionName";
            this.labelStepByStepPlanInterventionName.Size = new System.Drawing.Size(857, 23);
            this.labelStepByStepPlanInterventionName.TabIndex = 8;
            this.labelStepByStepPlanInterventionName.Text = "Intervention term";
            this.labelStepByStepPlanInterventionName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // ctrlDetailedTreatmentPlanUI
            // 
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.Controls.Add(this.labelStepByStepPlanInterventionName);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.groupBoxPanelListView);
            this.Controls.Add(this.groupBoxPanelInputViewPort);
            this.DockPadding.Top = 30;
            this.Name = "ctrlDetailedTreatmentPlanUI";
            this.Size = new System.Drawing.Size(976, 392);
            this.ResumeLayout(false);

		}

        /// <summary>
        /// This is the panel where the host places the input child function.
        /// </summary>
        public ScrollableControl InputFieldViewPort
        {
            get
            {
                return this.groupBoxPanelInputViewPort;
            }
        }

        /// <summary>
        /// This is the panel where the host places the phase list child function.
        /// </summary>
        public ScrollableControl PhasesListViewPort
        {
            get
            {
                return this.groupBoxPanelListView;
            }
        }

        /// <summary>
        /// Sets the header label text. The label shows its designed placeholder until the host
        /// assigns the term.
        /// </summary>
        public string InterventionTerm
        {
            get
            {
                return this.labelStepByStepPlanInterventionName.Text;
            }
            set
            {
                this.labelStepByStepPlanInterventionName.Text = value;
            }
        }
    }
}
