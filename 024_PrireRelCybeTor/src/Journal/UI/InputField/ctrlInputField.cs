/*
 * Builds the input field in code: a fill panel for the parser input above a 28-pixel bottom strip
 * that holds, left to right, a lamp label, three buttons, the check box and a second lamp label.
 */
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.InputField
{
    /// <summary>
    /// The view of M70: the parser input goes into PanelInput; below it are the save, concepts
    /// and phrases buttons, the completion check box and two indicator lamps (image 0 is the lit
    /// lamp).
    /// </summary>
    public class ctrlInputField : UserControl
    {
        internal PrireRel.Controls.Panel PanelInput;
        internal PrireRel.Controls.Panel panelButtons;
        internal PrireRel.Controls.Button buttonSave;
        internal PrireRel.Controls.Button buttonShowConcepts;
        internal PrireRel.Controls.Button buttonShowPhrases;
        internal System.Windows.Forms.CheckBox CheckBoxAssignCompletionStatus;
        internal System.Windows.Forms.Label lblIndicator1;
        internal System.Windows.Forms.Label lblIndicator2;
        private ImageList imageListIndicator;

        public ctrlInputField()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Draws the lamp at 12×12, the ImageList's size, as a green disc inset by one pixel.
        /// </summary>
        private static Bitmap Lamp()
        {
            Bitmap lamp = new Bitmap(12, 12);
            using (Graphics g = Graphics.FromImage(lamp))
            using (Brush brush = new SolidBrush(Color.LimeGreen))
            {
                g.FillEllipse(brush, 1, 1, 10, 10);
            }
            return lamp;
        }

        /// <summary>
        /// Both lamp labels start with ImageIndex -1, so no lamp shows until index 0 is set.
        /// </summary>
        private void InitializeComponent()
        {
            PanelInput = new PrireRel.Controls.Panel();
            panelButtons = new PrireRel.Controls.Panel();
            buttonSave = new PrireRel.Controls.Button();
            buttonShowConcepts = new PrireRel.Controls.Button();
            buttonShowPhrases = new PrireRel.Controls.Button();
            CheckBoxAssignCompletionStatus = new System.Windows.Forms.CheckBox();
            lblIndicator1 = new System.Windows.Forms.Label();
            lblIndicator2 = new System.Windows.Forms.Label();
            imageListIndicator = new ImageList();
            panelButtons.SuspendLayout();
            SuspendLayout();

            imageListIndicator.ImageSize = new Size(12, 12);
            imageListIndicator.Images.Add(Lamp());

            PanelInput.Dock = DockStyle.Fill;
            PanelInput.Name = "PanelInput";

            lblIndicator1.ImageList = imageListIndicator;
            lblIndicator1.ImageIndex = -1;
            lblIndicator1.Location = new Point(4, 6);
            lblIndicator1.Size = new Size(14, 14);
            lblIndicator1.Name = "lblIndicator1";

            buttonSave.Location = new Point(22, 3);
            buttonSave.Size = new Size(75, 21);
            buttonSave.Text = "&Gem";
            buttonSave.Name = "buttonSave";

            buttonShowConcepts.Location = new Point(101, 3);
            buttonShowConcepts.Size = new Size(75, 21);
            buttonShowConcepts.Text = "&Begreber";
            buttonShowConcepts.Name = "buttonShowConcepts";

            buttonShowPhrases.Location = new Point(180, 3);
            buttonShowPhrases.Size = new Size(75, 21);
            buttonShowPhrases.Text = "&Fraser";
            buttonShowPhrases.Name = "buttonShowPhrases";

            CheckBoxAssignCompletionStatus.Location = new Point(262, 4);
            CheckBoxAssignCompletionStatus.Size = new Size(110, 20);
            CheckBoxAssignCompletionStatus.Text = "Udført";
            CheckBoxAssignCompletionStatus.Name = "CheckBoxAssignCompletionStatus";

            lblIndicator2.ImageList = imageListIndicator;
            lblIndicator2.ImageIndex = -1;
            lblIndicator2.Location = new Point(376, 6);
            lblIndicator2.Size = new Size(14, 14);
            lblIndicator2.Name = "lblIndicator2";

            panelButtons.Dock = DockStyle.Bottom;
            panelButtons.Height = 28;
            panelButtons.Name = "panelButtons";
            panelButtons.Controls.AddRange(new System.Windows.Forms.Control[] { lblIndicator1, buttonSave, buttonShowConcepts, buttonShowPhrases, CheckBoxAssignCompletionStatus, lblIndicator2 });

            Controls.Add(PanelInput);
            Controls.Add(panelButtons);
            Name = "ctrlInputField";
            Size = new Size(400, 150);
            panelButtons.ResumeLayout(false);
            ResumeLayout(false);
        }
    }
}
