/*
 * Lays out the overview in code: the photo at top left with the age and status labels beside it, a
 * read-only treatment-goal box at top right, and a two-by-two grid of bordered panels below. The
 * control scrolls when it is smaller than 700×500.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.Orto.OrtoOverview
{
    /// <summary>
    /// The view of the orthodontic overview (M10300): the patient's photo with its upload menu,
    /// age, orto status and treatment goal, and the panels the UIP loads the appointments,
    /// phases, main diagnoses and CAVE/observations into.
    /// </summary>
    public class ctrlOrtoOverview : UserControl
    {
        internal PictureBox pictureBoxPatient;
        internal ContextMenu contextMenuPicture;
        private MenuItem menuItemUploadPicture;
        internal Label labelAge;
        internal Label labelOrtoStatus;
        internal Label labelOrtoStatusDateTime;
        internal TextBox textBoxTreatmentGoal;
        internal PrireRel.Controls.Panel panelAppointments;
        internal PrireRel.Controls.Panel panelFaser;
        internal PrireRel.Controls.Panel panelMainDiagnoses;
        internal PrireRel.Controls.Panel panelCaveObs;

        /// <summary>
        /// Raised when the user picks "upload picture" on the photo.
        /// </summary>
        public event EventHandler uploadPicture;

        public ctrlOrtoOverview()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The menu click is forwarded as the uploadPicture event with this control as sender; with
        /// no subscriber it does nothing.
        /// </summary>
        private void menuItemUploadPicture_Click(object sender, EventArgs e)
        {
            if (uploadPicture != null)
            {
                uploadPicture(this, e);
            }
        }

        /// <summary>
        /// All four content panels come from here, so they share the fixed single border.
        /// </summary>
        private static PrireRel.Controls.Panel ViewPort(string name, Point location, Size size)
        {
            PrireRel.Controls.Panel panel = new PrireRel.Controls.Panel();
            panel.Name = name;
            panel.Location = location;
            panel.Size = size;
            panel.BorderStyle = BorderStyle.FixedSingle;
            return panel;
        }

        /// <summary>
        /// The photo's background image comes from the control's resource file.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(ctrlOrtoOverview));
            pictureBoxPatient = new PictureBox();
            menuItemUploadPicture = new MenuItem("Upload billede");
            contextMenuPicture = new ContextMenu(new MenuItem[] { menuItemUploadPicture });
            labelAge = new Label();
            labelOrtoStatus = new Label();
            labelOrtoStatusDateTime = new Label();
            textBoxTreatmentGoal = new TextBox();
            panelAppointments = ViewPort("panelAppointments", new Point(4, 150), new Size(340, 170));
            panelFaser = ViewPort("panelFaser", new Point(350, 150), new Size(340, 170));
            panelMainDiagnoses = ViewPort("panelMainDiagnoses", new Point(4, 326), new Size(340, 170));
            panelCaveObs = ViewPort("panelCaveObs", new Point(350, 326), new Size(340, 170));
            SuspendLayout();

            pictureBoxPatient.BackgroundImage = (Image)resources.GetObject("pictureBoxPatient.BackgroundImage");
            pictureBoxPatient.BackgroundImageLayout = ImageLayout.Stretch;
            pictureBoxPatient.Location = new Point(4, 4);
            pictureBoxPatient.Size = new Size(110, 140);
            pictureBoxPatient.SizeMode = PictureBoxSizeMode.Zoom;
            pictureBoxPatient.Name = "pictureBoxPatient";
            menuItemUploadPicture.Click += new EventHandler(menuItemUploadPicture_Click);

            labelAge.Location = new Point(124, 6);
            labelAge.Size = new Size(220, 18);
            labelAge.Name = "labelAge";

            labelOrtoStatus.Location = new Point(124, 28);
            labelOrtoStatus.Size = new Size(220, 18);
            labelOrtoStatus.Name = "labelOrtoStatus";

            labelOrtoStatusDateTime.Location = new Point(124, 48);
            labelOrtoStatusDateTime.Size = new Size(220, 18);
            labelOrtoStatusDateTime.Name = "labelOrtoStatusDateTime";

            textBoxTreatmentGoal.Location = new Point(350, 4);
            textBoxTreatmentGoal.Size = new Size(340, 140);
            textBoxTreatmentGoal.Multiline = true;
            textBoxTreatmentGoal.ReadOnly = true;
            textBoxTreatmentGoal.ScrollBars = ScrollBars.Vertical;
            textBoxTreatmentGoal.Name = "textBoxTreatmentGoal";

            Controls.AddRange(new System.Windows.Forms.Control[] { pictureBoxPatient, labelAge, labelOrtoStatus, labelOrtoStatusDateTime, textBoxTreatmentGoal, panelAppointments, panelFaser, panelMainDiagnoses, panelCaveObs });
            AutoScroll = true;
            Name = "ctrlOrtoOverview";
            Size = new Size(700, 500);
            ResumeLayout(false);
        }
    }
}
