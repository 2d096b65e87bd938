/*
 * A user control showing one row of a form: a title with two exclusive boxes on the left, up to
 * twelve question checkboxes and a comments box in the middle, and a single box on the right.
 * Question texts come from the Questions collection. Loading the control, or any change to that
 * collection, reruns the layout: texts are copied to the checkboxes by position, long texts get a
 * full line, and a minimum height is chosen. Changes reported by guiWatcher1 keep the two left
 * boxes exclusive, enable or disable the other panels, and raise ValueChanged. IsValid later
 * checks that the row was filled in.
 */
#region using

using System;
using System.Collections.ObjectModel;
using System.Collections.Specialized;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Drawing.Design;
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;

#endregion

namespace PrireRel.ObdeRa.Controls
{
    public class SchemaQuestions : UserControl
    {
        private static readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Choices for BackgroundColor; each one gives all three panels the same color.
        /// </summary>
        public enum BackgroundColors
        {
            Green, White
        }

        /// <summary>
        /// Its order matches the checkboxes in flowLayoutPanel1, because item n is shown by the
        /// n-th checkbox.
        /// </summary>
        private ObservableCollection<SchemaQuestion> questions = new ObservableCollection<SchemaQuestion>();

        /// <summary>
        /// Raised once per change handled in guiWatcher1_ContentChanged, after the exclusion and
        /// enabling logic has run.
        /// </summary>
        public event EventHandler ValueChanged;

        public SchemaQuestions()
        {
            // Subscribed before InitializeComponent, so questions added later, for example by the
            // hosting form's designer code, each trigger a new layout.
            questions.CollectionChanged += questions_CollectionChanged;

            InitializeComponent();
        }

        protected virtual void OnValueChanged(EventArgs e)
        {
            ValueChanged?.Invoke(this, e);
        }

        private void questions_CollectionChanged(object sender, NotifyCollectionChangedEventArgs e)
        {
            CalculateQuestionLayout();
        }

        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);

            // The layout runs again on load, so widths and visibility follow the control as it has
            // been placed.
            CalculateQuestionLayout();
        }

        #region Properties

        public BackgroundColors BackgroundColor
        {
            get
            {
                // Only the red channel is tested. A value of 255 reads as White; any other color,
                // including one set from outside, reads as Green.
                if (panelCenter.BackColor.R == 255)
                {
                    return BackgroundColors.White;
                }
                else
                {
                    return BackgroundColors.Green;
                }
            }
            set
            {
                switch (value)
                {
                    case BackgroundColors.Green:
                        panelCenter.BackColor = Color.FromArgb(245, 251, 242);
                        panelLeft.BackColor = panelCenter.BackColor;
                        panelRight.BackColor = panelCenter.BackColor;
                        break;
                    case BackgroundColors.White:
                        panelCenter.BackColor = Color.FromArgb(255, 255, 255);
                        panelLeft.BackColor = panelCenter.BackColor;
                        panelRight.BackColor = panelCenter.BackColor; break;
                    default:
                        break;
                }
            }
        }

        #region Questions

        /// <summary>
        /// Builds a new list on each call, holding only the CheckBox children of the flow panel in
        /// their control order.
        /// </summary>
        private System.Collections.Generic.IEnumerable<CheckBox> QuestionCheckBoxes
        {
            get
            {
                var controlsCollection = new System.Collections.Generic.List<CheckBox>();
                foreach (Control c in flowLayoutPanel1.Controls)
                {
                    if (c is CheckBox)
                        controlsCollection.Add((CheckBox) c);
                }
                return controlsCollection;
            }
        }

        /// <summary>
        /// The order matters: both later steps decide by text length, so the texts must be set
        /// first.
        /// </summary>
        private void CalculateQuestionLayout()
        {
            SetCheckBoxTextFromQuestions();
            FixFlowForLongTexts();
            CalculateControlHeight();
        }

        private void SetCheckBoxTextFromQuestions()
        {
            foreach (CheckBox cb in flowLayoutPanel1.Controls)
            {
                // The control's position is the link between a question and its checkbox. With 3
                // questions, boxes 0 to 2 get texts and become those questions' CheckBox, and
                // boxes 3 to 11 get empty text.
                int dx = flowLayoutPanel1.Controls.IndexOf(cb);
                if (Questions.Count > dx)
                {
                    cb.Text = this.Questions[dx].Text;
                    // IsValid reads this checkbox, so a question counts only after a layout pass
                    // has linked it here.
                    Questions[dx].CheckBox = cb;
                }
                else
                {
                    cb.Text = "";
                }
            }
        }

        private void CalculateControlHeight()
        {
            decimal height = new decimal();
            foreach (Control c in flowLayoutPanel1.Controls)
            {
                if (c is CheckBox)
                {
                    // Blank text hides the box, so unused slots take up no space and add nothing
                    // to the height.
                    if (string.IsNullOrWhiteSpace(c.Text))
                    {
                        c.Visible = false;
                    }
                    else
                    {
                        c.Visible = true;
                        // A long text fills a whole row, while a short one takes half a row
                        // because two 225-pixel boxes share a line. Five short texts give 2.5,
                        // which rounds up to 3 and gives a height of 84. Two long and three short
                        // texts give 3.5, which rounds up to 4 and gives 106.
                        if (IsLongText(c.Text))
                        {
                            height += decimal.One;
                        }
                        else
                        {
                            height += new decimal(0.5);
                        }
                    }
                }
            }

            // Only rounded totals from 3 to 6 change MinimumSize. Totals of 0 to 2, or above 6,
            // keep the current value.
            if (Math.Ceiling(height) == 3)
                this.MinimumSize = new Size(this.Width, 84);
            else if (Math.Ceiling(height) == 4)
                this.MinimumSize = new Size(this.Width, 106);
            else if (Math.Ceiling(height) == 5)
                this.MinimumSize = new Size(this.Width, 128);
            else if (Math.Ceiling(height) == 6)
                this.MinimumSize = new Size(this.Width, 150);
        }

        private bool IsLongText(string s)
        {
            // More than 40 characters counts as long; this one test drives both the width and the
            // height.
            return s.Length > 40;
        }

        private void FixFlowForLongTexts()
        {
            var lCheckBoxes = new System.Collections.Generic.List<CheckBox>();
            foreach (Control c in flowLayoutPanel1.Controls)
            {
                if (c is CheckBox)
                    lCheckBoxes.Add((CheckBox)c);
            }

            for (int dx = 0; dx <= lCheckBoxes.Count - 1; dx++)
            {
                var b = lCheckBoxes[dx];
                if (IsLongText(b.Text))
                {
                    // At the parent's full width the flow panel has to put this box on a line of
                    // its own.
                    b.Width = b.Width = b.Parent.Width;
                }
            }
        }

        /// <summary>
        /// Content serialization with CollectionEditor lets the designer edit the items and write
        /// them into the hosting form's code.
        /// </summary>
        [Category("Data")]
        [DisplayName("Questions")]
        [Description("Questions")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [Editor(typeof(CollectionEditor), typeof(UITypeEditor))]
        public ObservableCollection<SchemaQuestion> Questions
        {
            get { return questions; }
            set { questions = value; }
        }

        public string Title
        {
            get { return this.labelTitle.Text; }
            set { labelTitle.Text = value; }
        }

        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            // The handler detaches itself while it unchecks the other box, so that change does not
            // come back into this method. The finally block reattaches it even if something
            // throws.
            guiWatcher1.ContentChanged -= guiWatcher1_ContentChanged;
            try
            {
                // The two boxes exclude each other: checking one clears the other, while
                // unchecking one leaves the other as it is.
                if (sender == checkBoxNoComments && checkBoxNoComments.Checked)
                {
                    checkBoxNotDiscussed.Checked = false;
                }
                else if (sender == checkBoxNotDiscussed && checkBoxNotDiscussed.Checked)
                {
                    checkBoxNoComments.Checked = false;
                }

                // Only these two boxes affect whether the panels are enabled. Changes to
                // questions, comments or Referred skip this step but still raise ValueChanged.
                if (sender == checkBoxNoComments || sender == checkBoxNotDiscussed)
                {
                    EnableDissableControlsInRow(checkBoxNoComments, checkBoxNotDiscussed, panelCenter, panelRight);
                }
            }
            finally
            {
                guiWatcher1.ContentChanged += guiWatcher1_ContentChanged;
            }
            this.OnValueChanged(EventArgs.Empty);
        }

        internal static void EnableDissableControlsInRow(CheckBox checkBoxNoComments, CheckBox checkBoxNotDiscussed,
            Panel panelCenter, Panel panelRight)
        {
            // The center and right panels are enabled only while neither box is checked. When they
            // are disabled, UIHelper.ResetChildControlValues is called on both panels.
            panelCenter.Enabled = !checkBoxNoComments.Checked && !checkBoxNotDiscussed.Checked;
            panelRight.Enabled = panelCenter.Enabled;

            if (!panelCenter.Enabled)
            {
                UIHelper.ResetChildControlValues(panelCenter);
                UIHelper.ResetChildControlValues(panelRight);
            }
        }

        /// <summary>
        /// Removes the error text that a failed IsValid placed on labelValidation.
        /// </summary>
        internal void ResetValidationLabel()
        {
            errorProvider1.SetError(labelValidation, String.Empty);
        }

        [System.ComponentModel.EditorBrowsable(EditorBrowsableState.Never)]
        public bool NoComments
        {
            get { return checkBoxNoComments.Checked; }
            set { checkBoxNoComments.Checked = value; }
        }


        [Browsable(false)]
        public string Comments
        {
            get { return this.textBoxComments.Text; }
            set { this.textBoxComments.Text = value; }
        }

        [System.ComponentModel.EditorBrowsable(EditorBrowsableState.Never)]
        public bool NotDiscussed
        {
            get { return checkBoxNotDiscussed.Checked; }
            set { checkBoxNotDiscussed.Checked = value; }
        }

        [Browsable(false)]
        public bool Referred
        {
            get { return checkBoxReferred.Checked; }
            set { checkBoxReferred.Checked = value; }
        }

        #endregion
        #endregion

        #region Methods

        /// <summary>
        /// The checks run in order and the first one that passes returns true: NoComments, then
        /// NotDiscussed, then a non-empty comment, then any linked question that is checked.
        /// </summary>
        internal bool IsValid()
        {
            if (this.NoComments)
            {
                return true;
            }
            else if (this.NotDiscussed)
            {
                return true;
            }
            else
            {
                if (Comments.Length > 0)
                {
                    return true;
                }

                foreach (SchemaQuestion q in Questions)
                {
                    if (q.CheckBox.Checked)
                    {
                        return true;
                    }
                }
            }

            // The error is shown only on failure and stays until ResetValidationLabel clears it.
            errorProvider1.SetError(labelValidation, "Mangler at udfylde");
            return false;
        }

        #endregion

        #region Component Designer generated code

        private IContainer components;
        private Panel panelCenter;
        private CheckBox checkBoxQuestion3;
        private CheckBox checkBoxQuestion6;
        private CheckBox checkBoxQuestion7;
        private CheckBox checkBoxQuestion2;
        private Label labelComments;
        private TextBox textBoxComments;
        private CheckBox checkBoxQuestion1;
        private CheckBox checkBoxQuestion5;
        private CheckBox checkBoxQuestion4;
        private Panel panelLeft;
        private CheckBox checkBoxNotDiscussed;
        private Label labelValidation;
        private CheckBox checkBoxNoComments;
        private Label labelTitle;
        private Panel panelRight;
        private CheckBox checkBoxReferred;
        private CheckBox checkBoxQuestion9;
        private CheckBox checkBoxQuestion8;
        /// <summary>
        /// Its ContentChanged event goes to guiWatcher1_ContentChanged, which compares the sender
        /// with the row's two left checkboxes.
        /// </summary>
        private GUIWatcher guiWatcher1;
        private FlowLayoutPanel flowLayoutPanel1;
        private CheckBox checkBoxQuestion10;
        private CheckBox checkBoxQuestion11;
        private CheckBox checkBoxQuestion12;
        private ErrorProvider errorProvider1;

        /// <summary>
        /// errorProvider1 is added to components, so disposing components releases it together with
        /// the control.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds three panels side by side: left at x 0, center at 144, right at 608. The flow
        /// panel's twelve checkboxes and the comments box (at most 255 characters) sit in the
        /// center. Every checkbox and the comments box is registered with guiWatcher1. The starting
        /// size is 680 by 84, the same as the minimum.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new Container();
            this.panelCenter = new Panel();
            this.labelComments = new Label();
            this.textBoxComments = new TextBox();
            this.flowLayoutPanel1 = new FlowLayoutPanel();
            this.checkBoxQuestion1 = new CheckBox();
            this.checkBoxQuestion2 = new CheckBox();
            this.checkBoxQuestion3 = new CheckBox();
            this.checkBoxQuestion4 = new CheckBox();
            this.checkBoxQuestion5 = new CheckBox();
            this.checkBoxQuestion6 = new CheckBox();
            this.checkBoxQuestion7 = new CheckBox();
            this.checkBoxQuestion8 = new CheckBox();
            this.checkBoxQuestion9 = new CheckBox();
            this.checkBoxQuestion10 = new CheckBox();
            this.checkBoxQuestion11 = new CheckBox();
            this.checkBoxQuestion12 = new CheckBox();
            this.panelLeft = new Panel();
            this.labelValidation = new Label();
            this.checkBoxNotDiscussed = new CheckBox();
            this.checkBoxNoComments = new CheckBox();
            this.labelTitle = new Label();
            this.panelRight = new Panel();
            this.checkBoxReferred = new CheckBox();
            this.guiWatcher1 = new GUIWatcher(this.components);
            this.errorProvider1 = new ErrorProvider(this.components);
            this.panelCenter.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.panelLeft.SuspendLayout();
            this.panelRight.SuspendLayout();
            ((ISupportInitialize)this.errorProvider1).BeginInit();
            this.SuspendLayout();
            // 
            // panelCenter
            // 
            this.panelCenter.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.panelCenter.BackColor = Color.FromArgb(245, 251, 242);
            this.panelCenter.BackColor2 = Color.White;
            this.panelCenter.BorderColor = Color.FromArgb(89, 216, 128);
            this.panelCenter.BorderStyle = BorderStyle.FixedSingle;
            this.panelCenter.Controls.Add(this.labelComments);
            this.panelCenter.Controls.Add(this.textBoxComments);
            this.panelCenter.Controls.Add(this.flowLayoutPanel1);
            this.panelCenter.Location = new Point(144, 0);
            this.panelCenter.Name = "panelCenter";
            this.panelCenter.Padding = new Padding(1);
            this.panelCenter.Size = new Size(464, 84);
            this.panelCenter.TabIndex = 2;
            // 
            // labelComments
            // 
            this.labelComments.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            this.labelComments.BackColor = Color.Transparent;
            this.labelComments.Font = new Font("Verdana", 7F);
            this.labelComments.ForeColor = Color.FromArgb(85, 85, 85);
            this.labelComments.ImeMode = ImeMode.NoControl;
            this.labelComments.Location = new Point(1, 63);
            this.labelComments.Name = "labelComments";
            this.labelComments.Size = new Size(86, 16);
            this.labelComments.TabIndex = 5;
            this.labelComments.Text = "Bemærkninger";
            // 
            // textBoxComments
            // 
            this.textBoxComments.Anchor = AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.textBoxComments.Font = new Font("Verdana", 7F);
            this.textBoxComments.ForeColor = Color.FromArgb(0, 0, 0);
            this.textBoxComments.Location = new Point(93, 61);
            this.textBoxComments.MaxLength = 255;
            this.textBoxComments.Name = "textBoxComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxComments, true);
            this.textBoxComments.Size = new Size(365, 19);
            this.textBoxComments.TabIndex = 100;
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.flowLayoutPanel1.Controls.Add(this.checkBoxQuestion1);
            this.flowLayoutPanel1.Controls.Add(this.checkBoxQuestion2);
            this.flowLayoutPanel1.Controls.Add(this.checkBoxQuestion3);
            this.flowLayoutPanel1.Controls.Add(this.checkBoxQuestion4);
            this.flowLayoutPanel1.Controls.Add(this.checkBoxQuestion5);
            this.flowLayoutPanel1.Controls.Add(this.checkBoxQuestion6);
            this.flowLayoutPanel1.Controls.Add(this.checkBoxQuestion7);
            this.flowLayoutPanel1.Controls.Add(this.checkBoxQuestion8);
            this.flowLayoutPanel1.Controls.Add(this.checkBoxQuestion9);
            this.flowLayoutPanel1.Controls.Add(this.checkBoxQuestion10);
            this.flowLayoutPanel1.Controls.Add(this.checkBoxQuestion11);
            this.flowLayoutPanel1.Controls.Add(this.checkBoxQuestion12);
            this.flowLayoutPanel1.Location = new Point(1, 1);
            this.flowLayoutPanel1.Margin = new Padding(0);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new Size(462, 60);
            this.flowLayoutPanel1.TabIndex = 11;
            // 
            // checkBoxQuestion1
            // 
            this.checkBoxQuestion1.BackColor = Color.Transparent;
            this.checkBoxQuestion1.FlatStyle = FlatStyle.Flat;
            this.checkBoxQuestion1.Font = new Font("Verdana", 7F);
            this.checkBoxQuestion1.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxQuestion1.ImeMode = ImeMode.NoControl;
            this.checkBoxQuestion1.Location = new Point(3, 2);
            this.checkBoxQuestion1.Margin = new Padding(3, 2, 0, 2);
            this.checkBoxQuestion1.Name = "checkBoxQuestion1";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQuestion1, true);
            this.checkBoxQuestion1.Size = new Size(225, 16);
            this.checkBoxQuestion1.TabIndex = 1;
            this.checkBoxQuestion1.UseVisualStyleBackColor = false;
            this.checkBoxQuestion1.Value = choices.undetermined;
            // 
            // checkBoxQuestion2
            // 
            this.checkBoxQuestion2.BackColor = Color.Transparent;
            this.checkBoxQuestion2.FlatStyle = FlatStyle.Flat;
            this.checkBoxQuestion2.Font = new Font("Verdana", 7F);
            this.checkBoxQuestion2.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxQuestion2.ImeMode = ImeMode.NoControl;
            this.checkBoxQuestion2.Location = new Point(231, 2);
            this.checkBoxQuestion2.Margin = new Padding(3, 2, 0, 2);
            this.checkBoxQuestion2.Name = "checkBoxQuestion2";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQuestion2, true);
            this.checkBoxQuestion2.Size = new Size(225, 16);
            this.checkBoxQuestion2.TabIndex = 2;
            this.checkBoxQuestion2.UseVisualStyleBackColor = false;
            this.checkBoxQuestion2.Value = choices.undetermined;
            // 
            // checkBoxQuestion3
            // 
            this.checkBoxQuestion3.BackColor = Color.Transparent;
            this.checkBoxQuestion3.FlatStyle = FlatStyle.Flat;
            this.checkBoxQuestion3.Font = new Font("Verdana", 7F);
            this.checkBoxQuestion3.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxQuestion3.ImeMode = ImeMode.NoControl;
            this.checkBoxQuestion3.Location = new Point(3, 22);
            this.checkBoxQuestion3.Margin = new Padding(3, 2, 0, 2);
            this.checkBoxQuestion3.Name = "checkBoxQuestion3";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQuestion3, true);
            this.checkBoxQuestion3.Size = new Size(225, 16);
            this.checkBoxQuestion3.TabIndex = 3;
            this.checkBoxQuestion3.UseVisualStyleBackColor = false;
            this.checkBoxQuestion3.Value = choices.undetermined;
            // 
            // checkBoxQuestion4
            // 
            this.checkBoxQuestion4.BackColor = Color.Transparent;
            this.checkBoxQuestion4.FlatStyle = FlatStyle.Flat;
            this.checkBoxQuestion4.Font = new Font("Verdana", 7F);
            this.checkBoxQuestion4.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxQuestion4.ImeMode = ImeMode.NoControl;
            this.checkBoxQuestion4.Location = new Point(231, 22);
            this.checkBoxQuestion4.Margin = new Padding(3, 2, 0, 2);
            this.checkBoxQuestion4.Name = "checkBoxQuestion4";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQuestion4, true);
            this.checkBoxQuestion4.Size = new Size(225, 16);
            this.checkBoxQuestion4.TabIndex = 4;
            this.checkBoxQuestion4.UseVisualStyleBackColor = false;
            this.checkBoxQuestion4.Value = choices.undetermined;
            // 
            // checkBoxQuestion5
            // 
            this.checkBoxQuestion5.BackColor = Color.Transparent;
            this.checkBoxQuestion5.FlatStyle = FlatStyle.Flat;
            this.checkBoxQuestion5.Font = new Font("Verdana", 7F);
            this.checkBoxQuestion5.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxQuestion5.ImeMode = ImeMode.NoControl;
            this.checkBoxQuestion5.Location = new Point(3, 42);
            this.checkBoxQuestion5.Margin = new Padding(3, 2, 0, 2);
            this.checkBoxQuestion5.Name = "checkBoxQuestion5";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQuestion5, true);
            this.checkBoxQuestion5.Size = new Size(225, 16);
            this.checkBoxQuestion5.TabIndex = 5;
            this.checkBoxQuestion5.UseVisualStyleBackColor = false;
            this.checkBoxQuestion5.Value = choices.undetermined;
            // 
            // checkBoxQuestion6
            // 
            this.checkBoxQuestion6.BackColor = Color.Transparent;
            this.checkBoxQuestion6.FlatStyle = FlatStyle.Flat;
            this.checkBoxQuestion6.Font = new Font("Verdana", 7F);
            this.checkBoxQuestion6.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxQuestion6.ImeMode = ImeMode.NoControl;
            this.checkBoxQuestion6.Location = new Point(231, 42);
            this.checkBoxQuestion6.Margin = new Padding(3, 2, 0, 2);
            this.checkBoxQuestion6.Name = "checkBoxQuestion6";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQuestion6, true);
            this.checkBoxQuestion6.Size = new Size(225, 16);
            this.checkBoxQuestion6.TabIndex = 6;
            this.checkBoxQuestion6.UseVisualStyleBackColor = false;
            this.checkBoxQuestion6.Value = choices.undetermined;
            // 
            // checkBoxQuestion7
            // 
            this.checkBoxQuestion7.BackColor = Color.Transparent;
            this.checkBoxQuestion7.FlatStyle = FlatStyle.Flat;
            this.checkBoxQuestion7.Font = new Font("Verdana", 7F);
            this.checkBoxQuestion7.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxQuestion7.ImeMode = ImeMode.NoControl;
            this.checkBoxQuestion7.Location = new Point(3, 62);
            this.checkBoxQuestion7.Margin = new Padding(3, 2, 0, 2);
            this.checkBoxQuestion7.Name = "checkBoxQuestion7";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQuestion7, true);
            this.checkBoxQuestion7.Size = new Size(225, 16);
            this.checkBoxQuestion7.TabIndex = 7;
            this.checkBoxQuestion7.UseVisualStyleBackColor = false;
            this.checkBoxQuestion7.Value = choices.undetermined;
            // 
            // checkBoxQuestion8
            // 
            this.checkBoxQuestion8.BackColor = Color.Transparent;
            this.checkBoxQuestion8.FlatStyle = FlatStyle.Flat;
            this.checkBoxQuestion8.Font = new Font("Verdana", 7F);
            this.checkBoxQuestion8.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxQuestion8.ImeMode = ImeMode.NoControl;
            this.checkBoxQuestion8.Location = new Point(231, 62);
            this.checkBoxQuestion8.Margin = new Padding(3, 2, 0, 2);
            this.checkBoxQuestion8.Name = "checkBoxQuestion8";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQuestion8, true);
            this.checkBoxQuestion8.Size = new Size(225, 16);
            this.checkBoxQuestion8.TabIndex = 8;
            this.checkBoxQuestion8.UseVisualStyleBackColor = false;
            this.checkBoxQuestion8.Value = choices.undetermined;
            // 
            // checkBoxQuestion9
            // 
            this.checkBoxQuestion9.BackColor = Color.Transparent;
            this.checkBoxQuestion9.FlatStyle = FlatStyle.Flat;
            this.checkBoxQuestion9.Font = new Font("Verdana", 7F);
            this.checkBoxQuestion9.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxQuestion9.ImeMode = ImeMode.NoControl;
            this.checkBoxQuestion9.Location = new Point(3, 82);
            this.checkBoxQuestion9.Margin = new Padding(3, 2, 0, 2);
            this.checkBoxQuestion9.Name = "checkBoxQuestion9";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQuestion9, true);
            this.checkBoxQuestion9.Size = new Size(225, 16);
            this.checkBoxQuestion9.TabIndex = 11;
            this.checkBoxQuestion9.UseVisualStyleBackColor = false;
            this.checkBoxQuestion9.Value = choices.undetermined;
            // 
            // checkBoxQuestion10
            // 
            this.checkBoxQuestion10.BackColor = Color.Transparent;
            this.checkBoxQuestion10.FlatStyle = FlatStyle.Flat;
            this.checkBoxQuestion10.Font = new Font("Verdana", 7F);
            this.checkBoxQuestion10.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxQuestion10.ImeMode = ImeMode.NoControl;
            this.checkBoxQuestion10.Location = new Point(231, 82);
            this.checkBoxQuestion10.Margin = new Padding(3, 2, 0, 2);
            this.checkBoxQuestion10.Name = "checkBoxQuestion10";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQuestion10, true);
            this.checkBoxQuestion10.Size = new Size(225, 16);
            this.checkBoxQuestion10.TabIndex = 12;
            this.checkBoxQuestion10.UseVisualStyleBackColor = false;
            this.checkBoxQuestion10.Value = choices.undetermined;
            // 
            // checkBoxQuestion11
            // 
            this.checkBoxQuestion11.BackColor = Color.Transparent;
            this.checkBoxQuestion11.FlatStyle = FlatStyle.Flat;
            this.checkBoxQuestion11.Font = new Font("Verdana", 7F);
            this.checkBoxQuestion11.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxQuestion11.Location = new Point(3, 103);
            this.checkBoxQuestion11.Name = "checkBoxQuestion11";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQuestion11, true);
            this.checkBoxQuestion11.Size = new Size(104, 24);
            this.checkBoxQuestion11.TabIndex = 13;
            this.checkBoxQuestion11.UseVisualStyleBackColor = false;
            this.checkBoxQuestion11.Value = choices.undetermined;
            // 
            // checkBoxQuestion12
            // 
            this.checkBoxQuestion12.BackColor = Color.Transparent;
            this.checkBoxQuestion12.FlatStyle = FlatStyle.Flat;
            this.checkBoxQuestion12.Font = new Font("Verdana", 7F);
            this.checkBoxQuestion12.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxQuestion12.Location = new Point(113, 103);
            this.checkBoxQuestion12.Name = "checkBoxQuestion12";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQuestion12, true);
            this.checkBoxQuestion12.Size = new Size(104, 24);
            this.checkBoxQuestion12.TabIndex = 14;
            this.checkBoxQuestion12.UseVisualStyleBackColor = false;
            this.checkBoxQuestion12.Value = choices.undetermined;
            // 
            // panelLeft
            // 
            this.panelLeft.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left;
            this.panelLeft.BackColor = Color.FromArgb(245, 251, 242);
            this.panelLeft.BackColor2 = Color.White;
            this.panelLeft.BorderColor = Color.FromArgb(89, 216, 128);
            this.panelLeft.BorderStyle = BorderStyle.FixedSingle;
            this.panelLeft.Controls.Add(this.labelValidation);
            this.panelLeft.Controls.Add(this.checkBoxNotDiscussed);
            this.panelLeft.Controls.Add(this.checkBoxNoComments);
            this.panelLeft.Controls.Add(this.labelTitle);
            this.panelLeft.Location = new Point(0, 0);
            this.panelLeft.Name = "panelLeft";
            this.panelLeft.Size = new Size(144, 84);
            this.panelLeft.TabIndex = 1;
            // 
            // labelValidation
            // 
            this.labelValidation.BackColor = Color.Transparent;
            this.labelValidation.Font = new Font("Verdana", 7F);
            this.labelValidation.ForeColor = Color.Black;
            this.labelValidation.ImeMode = ImeMode.NoControl;
            this.labelValidation.Location = new Point(114, 58);
            this.labelValidation.Name = "labelValidation";
            this.labelValidation.Size = new Size(19, 16);
            this.labelValidation.TabIndex = 14;
            // 
            // checkBoxNotDiscussed
            // 
            this.checkBoxNotDiscussed.BackColor = Color.Transparent;
            this.checkBoxNotDiscussed.FlatStyle = FlatStyle.Flat;
            this.checkBoxNotDiscussed.Font = new Font("Verdana", 7F);
            this.checkBoxNotDiscussed.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxNotDiscussed.ImeMode = ImeMode.NoControl;
            this.checkBoxNotDiscussed.Location = new Point(5, 58);
            this.checkBoxNotDiscussed.Name = "checkBoxNotDiscussed";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxNotDiscussed, true);
            this.checkBoxNotDiscussed.Size = new Size(139, 16);
            this.checkBoxNotDiscussed.TabIndex = 16;
            this.checkBoxNotDiscussed.Text = "Ikke drøftet";
            this.checkBoxNotDiscussed.UseVisualStyleBackColor = false;
            this.checkBoxNotDiscussed.Value = choices.undetermined;
            // 
            // checkBoxNoComments
            // 
            this.checkBoxNoComments.BackColor = Color.Transparent;
            this.checkBoxNoComments.FlatStyle = FlatStyle.Flat;
            this.checkBoxNoComments.Font = new Font("Verdana", 7F);
            this.checkBoxNoComments.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxNoComments.ImeMode = ImeMode.NoControl;
            this.checkBoxNoComments.Location = new Point(5, 36);
            this.checkBoxNoComments.Name = "checkBoxNoComments";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxNoComments, true);
            this.checkBoxNoComments.Size = new Size(139, 16);
            this.checkBoxNoComments.TabIndex = 1;
            this.checkBoxNoComments.Text = "Ingen bemærkninger";
            this.checkBoxNoComments.UseVisualStyleBackColor = false;
            this.checkBoxNoComments.Value = choices.undetermined;
            // 
            // labelTitle
            // 
            this.labelTitle.BackColor = Color.Transparent;
            this.labelTitle.Font = new Font("Verdana", 7F);
            this.labelTitle.ForeColor = Color.FromArgb(85, 85, 85);
            this.labelTitle.ImeMode = ImeMode.NoControl;
            this.labelTitle.Location = new Point(3, 6);
            this.labelTitle.Name = "labelTitle";
            this.labelTitle.Size = new Size(138, 26);
            this.labelTitle.TabIndex = 0;
            this.labelTitle.Text = "Title";
            // 
            // panelRight
            // 
            this.panelRight.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.panelRight.BackColor = Color.FromArgb(245, 251, 242);
            this.panelRight.BackColor2 = Color.White;
            this.panelRight.BorderColor = Color.FromArgb(89, 216, 128);
            this.panelRight.BorderStyle = BorderStyle.FixedSingle;
            this.panelRight.Controls.Add(this.checkBoxReferred);
            this.panelRight.Location = new Point(608, 0);
            this.panelRight.Name = "panelRight";
            this.panelRight.Size = new Size(72, 84);
            this.panelRight.TabIndex = 3;
            // 
            // checkBoxReferred
            // 
            this.checkBoxReferred.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left;
            this.checkBoxReferred.BackColor = Color.Transparent;
            this.checkBoxReferred.FlatStyle = FlatStyle.Flat;
            this.checkBoxReferred.Font = new Font("Verdana", 7F);
            this.checkBoxReferred.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxReferred.ImeMode = ImeMode.NoControl;
            this.checkBoxReferred.Location = new Point(7, 36);
            this.checkBoxReferred.Name = "checkBoxReferred";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxReferred, true);
            this.checkBoxReferred.Size = new Size(62, 16);
            this.checkBoxReferred.TabIndex = 0;
            this.checkBoxReferred.Text = "Henvist";
            this.checkBoxReferred.UseVisualStyleBackColor = false;
            this.checkBoxReferred.Value = choices.undetermined;
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            // 
            // SchemaQuestions
            // 
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.Controls.Add(this.panelCenter);
            this.Controls.Add(this.panelLeft);
            this.Controls.Add(this.panelRight);
            this.MaximumSize = new Size(0, 122);
            this.MinimumSize = new Size(680, 84);
            this.Name = "SchemaQuestions";
            this.Size = new Size(680, 84);
            this.panelCenter.ResumeLayout(false);
            this.panelCenter.PerformLayout();
            this.flowLayoutPanel1.ResumeLayout(false);
            this.panelLeft.ResumeLayout(false);
            this.panelRight.ResumeLayout(false);
            ((ISupportInitialize)this.errorProvider1).EndInit();
            this.ResumeLayout(false);
        }

        #endregion
    }
}
