/*
 * Shows one yes/no question row: a title panel, a description panel and a yes/no checkbox on the
 * right, with the column of the normal answer shaded in the background. Answer maps the checkbox's
 * three-state value to a nullable answer, and IsAnswered, AnsweredANotNormalAnswer and IsValid
 * read that same checkbox value. Checkbox edits reach the GUI watcher, whose ContentChanged
 * handler raises ValueChanged for the owning form.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.BM.PUFSchema;
using Label = PrireRel.ObdeRa.Controls.Label;
using PrireRel.ObdeRa.Child.BM;

namespace PrireRel.ObdeRa.Child.UI.PUFSchema
{
    public partial class PUFSchemaQuestion : UserControl
    {
        /// <summary>
        /// Set only through NormalAnswer; OnPaintBackground reads it to pick the column to shade,
        /// and AnsweredANotNormalAnswer compares answers against it.
        /// </summary>
        private PUFSchemaDataObject.Answers normalAnswer;

        public event EventHandler ValueChanged;

        public PUFSchemaQuestion()
        {
            InitializeComponent();
            // The designer gives the label the text "A"; clearing it leaves the label as a spot to
            // hang the error icon from IsValid.
            labelValidation.Text = "";
        }

        #region Properties
        [Browsable(true),
        Description("Determines which answer is the normal"),
        Category("Sund")]
        public PUFSchemaDataObject.Answers NormalAnswer
        {
            get
            {
                return normalAnswer;
            }
            set
            {
                normalAnswer = value;
                switch (normalAnswer)
                {
                    case PUFSchemaDataObject.Answers.Yes:
                    case PUFSchemaDataObject.Answers.No:
                    default:
                        break;
                }
            }
        }
        #endregion

        #region paint

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            base.OnPaintBackground(e);
            Graphics g = e.Graphics;
            using (Pen pen = new Pen(Colors.SundMediumGreen))
            using (Brush brush = new SolidBrush(Colors.SundAlternativeGreen))
            {
                // With the designer sizes, 170 + 440 = 610, so the yes column starts at x=610; it
                // moves if panelDescription stretches with the control.
                int panel1Width = panelTitle.Width + panelDescription.Width;
                // Yes column outline, 50 pixels wide, starting right after the description panel.
                g.DrawRectangle(pen, panel1Width, 0, 50, this.Height - 1);
                // No column outline at the right edge; at a width of 710 it starts at x=661 and is
                // 48 wide.
                g.DrawRectangle(pen, this.Width - 50 + 1, 0, 48, this.Height - 1);
                // Fills inside the outline of the normal answer's column: yes at x=611 (49 wide),
                // no at x=662 (47 wide); any other value leaves both columns unfilled.
                if (normalAnswer == PUFSchemaDataObject.Answers.Yes)
                    g.FillRectangle(brush, panel1Width + 1, 1, 49, this.Height - 2);
                else if (normalAnswer == PUFSchemaDataObject.Answers.No)
                    g.FillRectangle(brush, panel1Width + 50 + 1 + 1, 1, 47, this.Height - 2);
            }
        }

        #endregion

        #region Properties

        [Browsable(true),
        Description("Title"),
        Category("Sund")]
        public string Title
        {
            get
            {
                return labelTitle.Text;
            }
            set
            {
                labelTitle.Text = value;
            }
        }

        [Browsable(true),
        Description("Description"),
        Category("Sund")]
        public string Description
        {
            get
            {
                return labelDescription.Text;
            }
            set
            {
                labelDescription.Text = value;
            }
        }

        [Browsable(false),
        Description("Answer"),
        Category("Sund")]
        public PUFSchemaDataObject.Answers? Answer
        {
            get
            {
                // Undetermined, or any checkbox value other than yes or no, comes back as null.
                if (checkBoxYesNo.Value == choices.yes)
                    return PUFSchemaDataObject.Answers.Yes;
                if (checkBoxYesNo.Value == choices.no)
                    return PUFSchemaDataObject.Answers.No;
                return null;
            }
            set
            {
                if (value == null)
                    checkBoxYesNo.Value = choices.undetermined;
                else
                {
                    switch (value.Value)
                    {
                        case PUFSchemaDataObject.Answers.Yes:
                            checkBoxYesNo.Value = choices.yes;
                            break;
                        case PUFSchemaDataObject.Answers.No:
                            checkBoxYesNo.Value = choices.no;
                            break;
                    }
                }
                // Any assignment, null included, removes an error shown earlier by IsValid.
                ResetValidationLabel();
            }
        }

        public bool IsAnswered
        {
            get
            {
                return checkBoxYesNo.Value == choices.yes || checkBoxYesNo.Value == choices.no;
            }
        }

        public bool AnsweredANotNormalAnswer
        {
            get
            {
                // An unanswered question never counts as abnormal.
                if (Answer != null)
                    return Answer.Value != normalAnswer;
                return false;
            }
        }
        #endregion

        internal void Clear()
        {
            // Unlike the Answer setter, this leaves any validation error icon in place.
            checkBoxYesNo.Value = choices.undetermined;
        }

        #region validation

        /// <summary>
        /// State if valid
        /// </summary>
        internal bool IsValid()
        {
            // The error is cleared first, so a question that is now answered drops the icon from
            // an earlier failed check.
            ResetValidationLabel();
            if (checkBoxYesNo.Value != choices.undetermined)
                return true;           
            // Marks the empty label with an error message that includes the question's Title.
            errorProvider1.SetError(labelValidation, "Mangler at udfylde " + Title);
            return false;
        }

        /// <summary>
        /// Reset the validation label.
        /// </summary>
        internal void ResetValidationLabel()
        {
            errorProvider1.SetError(labelValidation, string.Empty);
        }
        #endregion
        #region event

        protected virtual void OnValueChanged(EventArgs e)
        {
            if (ValueChanged != null)
                ValueChanged(this, e);
        }

        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            // Reached through the watcher on checkBoxYesNo, so checkbox changes surface as
            // ValueChanged.
            OnValueChanged(EventArgs.Empty);
        }

        #endregion

        private void CheckBoxYesNo_Load(object sender, EventArgs e)
        {

        }
    }
}
