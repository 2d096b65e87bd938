/*
 * A single question row: a title, three mutually exclusive answer check boxes plus a "not
 * determined" box, and a comment text box that is shown only when a description is set. Answer
 * maps the four boxes to NBOSchemaDataObject.Answers, or null when none is checked. When a box
 * becomes checked, checkBox_CheckedChanged unchecks the other three. Edits to the watched controls
 * reach outside code through ValueChanged. OnPaintBackground draws three outlined columns and can
 * blank their top or bottom edges so that stacked rows can share a border.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Child.BM.NBOSchema;

namespace PrireRel.ObdeRa.Child.UI.NBOSchema
{
    public partial class NBOSchemaQuestion : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// These flags are read only in OnPaintBackground, and their setters do not call
        /// Invalidate, so a change shows at the next repaint.
        /// </summary>
        private bool showTopLine = true;
        private bool showBottomLine = true;
        
        public NBOSchemaQuestion()
        {
            InitializeComponent();
            // Clears the placeholder "A" that the designer gives labelValidation; the label stays
            // hidden and is the control errorProvider1 attaches errors to.
            labelValidation.Text = "";
        }

        [Browsable(true)]
        [Description("ShowTopLine")]
        [Category("Sund")]
        public bool ShowTopLine
        {
            get
            {
                return this.showTopLine;
            }
            set
            {
                this.showTopLine = value;
            }
        }

        [Browsable(true)]
        [Description("ShowBottomLine")]
        [Category("Sund")]
        public bool ShowBottomLine
        {
            get
            {
                return this.showBottomLine;
            }
            set
            {
                this.showBottomLine = value;
            }
        }

        #region Background

        /// <summary>
        /// Columns are x 0–149 for the title, 150–549 for the check boxes, and 550 to Width-1 for
        /// the comment. With Width 710, the last rectangle is 550 + (710 - 551) = 709 on its right
        /// edge.
        /// </summary>
        protected override void OnPaintBackground(PaintEventArgs e)
        {
            base.OnPaintBackground(e);

            Graphics g = e.Graphics;
            using (Pen backgroundpen = new Pen(this.BackColor))
            using (Pen outlinepen = new Pen(Colors.SundMediumGreen))
            {
                #region Borders between labels

                // title outer rectangle
                g.DrawRectangle(outlinepen, 0, 0, 149, this.Height - 1);


                // check-box outer rectangle
                g.DrawRectangle(outlinepen, 150, 0, 399, this.Height - 1);

                // comment outer rectangle
                g.DrawRectangle(outlinepen, 550, 0, this.Width - 551, this.Height - 1);

                // hide top line above title
                if (this.showTopLine == false)
                {
                    // Repaints the top edges in the back colour. Each line starts and ends one
                    // pixel inside its column (1–148, 151–548, 551–Width-2), so the vertical
                    // borders at x 0, 149, 150, 549, 550 and Width-1 stay visible.
                    g.DrawLine(backgroundpen, 1, 0, 148, 0);

                    // hide top line above check-boxes
                    g.DrawLine(backgroundpen, 151, 0, 548, 0);

                    // hide top line above comment
                    g.DrawLine(backgroundpen, 551, 0, this.Width - 2, 0);
                }

                // hide bottom line below title
                if (this.showBottomLine == false)
                {
                    // DrawRectangle with height Height-1 puts the bottom edge on row Height-1, the
                    // last visible row; with Height 35 that is y = 34.
                    int y = this.Height - 1; // starting point IS within view 
                    g.DrawLine(backgroundpen, 1, y, 148, y);

                    int y2 = this.Height - 1; // starting point IS within view
                    g.DrawLine(backgroundpen, 151, y2, 548, y2);

                    // hide bottom line below comment
                    int y3 = this.Height - 1; // starting point IS within view
                    g.DrawLine(backgroundpen, 551, y3, this.Width - 2, y3);
                }
                #endregion
            }
        }

        #endregion


        #region Parameters

        [Browsable(true)]
        [Description("Title")]
        [Category("Sund")]
        public string Title
        {
            get { return this.labelTitle.Text; }
            set { this.labelTitle.Text = value; }
        }


        [Browsable(true)]
        [Description("CheckBox1Title")]
        [Category("Sund")]
        public string CheckBox1Title
        {
            get { return this.checkBox1.Text; }
            set { this.checkBox1.Text = value; }
        }

        [Browsable(true)]
        [Description("CheckBox2Title")]
        [Category("Sund")]
        public string CheckBox2Title
        {
            get { return this.checkBox2.Text; }
            set { this.checkBox2.Text = value; }
        }

        [Browsable(true)]
        [Description("CheckBox3Title")]
        [Category("Sund")]
        public string CheckBox3Title
        {
            get { return this.checkBox3.Text; }
            set { this.checkBox3.Text = value; }
        }

        
        [Browsable(true)]
        [Description("Description")]
        [Category("Sund")]
        public string Description
        {
            get { return this.labelDescription.Text; }
            set
            {
                this.labelDescription.Text = value;
                // The comment box is visible only while the description is not empty.
                this.textBox1.Visible = this.labelDescription.Text.Length > 0;
            }
        }


        [Browsable(false)]
        [Description("Answer")]
        [Category("Sund")]
        public NBOSchemaDataObject.Answers? Answer
        {
            // The order of the checks sets priority: if several boxes were checked at once, Low
            // wins over Mid, then High, then NotDetermined.
            get
            {
                if (this.checkBox1.Checked)
                {
                    return NBOSchemaDataObject.Answers.Low;
                }
                else if (this.checkBox2.Checked)
                {
                    return NBOSchemaDataObject.Answers.Mid;
                }
                else if (this.checkBox3.Checked)
                {
                    return NBOSchemaDataObject.Answers.High;
                }
                else if (this.checkBoxNoComment.Checked)
                {
                    return NBOSchemaDataObject.Answers.NotDetermined;
                }
                else
                {
                    return null;
                }
            }
            set
            {
                // A non-null value only checks the matching box. The other boxes are cleared by
                // checkBox_CheckedChanged, which the designer attaches to each box. A value
                // outside the four cases leaves every box as it was.
                if (value != null)
                {
                    if (value.Value == NBOSchemaDataObject.Answers.NotDetermined)
                    {
                        this.checkBoxNoComment.Checked = true;
                    }
                    else if (value.Value == NBOSchemaDataObject.Answers.Low)
                    {
                        this.checkBox1.Checked = true;
                    }
                    else if (value.Value == NBOSchemaDataObject.Answers.Mid)
                    {
                        this.checkBox2.Checked = true;
                    }
                    else if (value.Value == NBOSchemaDataObject.Answers.High)
                    {
                        this.checkBox3.Checked = true;
                    }
                }
                else
                {
                    // Null is the only path that unchecks all four boxes directly.
                    this.checkBox1.Checked = false;
                    this.checkBox2.Checked = false;
                    this.checkBox3.Checked = false;
                    this.checkBoxNoComment.Checked = false;
                }
                // Setting an answer or a comment removes any error that errorProvider1 is showing.
                ResetValidationLabel();
            }
        }


        [Browsable(false)]
        [Description("Comment")]
        [Category("Sund")]
        public string Comment
        {
            get { return this.textBox1.Text; }
            set
            {
                this.textBox1.Text = value;
                ResetValidationLabel();
            }
        }

        #endregion

 
        #region Events

        public event EventHandler ValueChanged;

        /// <summary>
        /// Raises ValueChanged only when it has subscribers.
        /// </summary>
        protected virtual void OnValueChanged(EventArgs e)
        {
            if (ValueChanged != null)
                ValueChanged(this, e);
        }

        /// <summary>
        /// guiWatcher1 watches the text box and the four check boxes registered with
        /// SetNotifyOnChange in InitializeComponent, so typing or checking in any of them raises
        /// ValueChanged.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            OnValueChanged(EventArgs.Empty);
        }

        /// <summary>
        /// The handler is detached from all four boxes first so that the unchecks made below do not
        /// call back into this method; it is reattached at the end.
        /// </summary>
        private void checkBox_CheckedChanged(object sender, EventArgs e)
        {
            // remove eventhandler
            this.checkBox1.CheckedChanged -= checkBox_CheckedChanged;
            this.checkBox2.CheckedChanged -= checkBox_CheckedChanged;
            this.checkBox3.CheckedChanged -= checkBox_CheckedChanged;
            this.checkBoxNoComment.CheckedChanged -= checkBox_CheckedChanged;

            // A branch runs only when the sender has just been checked. For example, checking
            // checkBox2 while checkBox1 is checked unchecks checkBox1, checkBox3 and
            // checkBoxNoComment. Unchecking a box matches no branch and changes nothing else.
            if (sender == this.checkBox1 && this.checkBox1.Checked)
            {
                this.checkBox2.Checked = false;
                this.checkBox3.Checked = false;
                this.checkBoxNoComment.Checked = false;
            }
            else if (sender == this.checkBox2 && this.checkBox2.Checked)
            {
                this.checkBox1.Checked = false;
                this.checkBox3.Checked = false;
                this.checkBoxNoComment.Checked = false;
            }
            else if (sender == this.checkBox3 && this.checkBox3.Checked)
            {
                this.checkBox1.Checked = false;
                this.checkBox2.Checked = false;
                this.checkBoxNoComment.Checked = false;
            }
            else if (sender == this.checkBoxNoComment && this.checkBoxNoComment.Checked)
            {
                this.checkBox1.Checked = false;
                this.checkBox2.Checked = false;
                this.checkBox3.Checked = false;
            }
          
            // add eventhandler
            this.checkBox1.CheckedChanged += checkBox_CheckedChanged;
            this.checkBox2.CheckedChanged += checkBox_CheckedChanged;
            this.checkBox3.CheckedChanged += checkBox_CheckedChanged;
            this.checkBoxNoComment.CheckedChanged += checkBox_CheckedChanged;
        }

        
        #endregion


        /// <summary>
        /// checkBox1 is reset through its Value to choices.undetermined, the designer's starting
        /// value, while the other boxes are unchecked through Checked. The comment text is emptied,
        /// but the validation error is not reset.
        /// </summary>
        internal void Clear ()
        {
            this.checkBox1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBox2.Checked = false;
            this.checkBox3.Checked = false;
            this.checkBoxNoComment.Checked = false;
            this.textBox1.Text = "";
        }

        public bool IsAnswered
        {
            // Counts as answered when checkBox1's Value is yes or no, or when Answer finds any of
            // the four boxes checked.
            get { return this.checkBox1.Value == PrireRel.ObdeRa.Framework.choices.yes || this.checkBox1.Value == PrireRel.ObdeRa.Framework.choices.no || this.Answer != null; }
        }

        /// <summary>
        /// Clears any error shown on the validation label and returns true.
        /// </summary>
        internal bool IsValid()
        {           
            ResetValidationLabel();
            return true;
        }

        internal void ResetValidationLabel()
        {
            // Passing an empty string to SetError removes the error icon from labelValidation.
            this.errorProvider1.SetError(this.labelValidation, string.Empty);
        }


    }
}
