/*
 * Builds a horizontal row of radio buttons from an answer's control properties, then reads or
 * restores the chosen button as a single answer. Initialize reads the numbered SKS entries and
 * calls AddRadioButton for each one. AddRadioButton lays the buttons out left to right and stores
 * each code in the button's Tag. GetAnswers and SetAnswer work only through those Tags and key the
 * answer by the SKSCode property, so Initialize must run before either of them. Checking a button
 * raises the dirty-state notification, and entering one asks the base class for focus.
 */
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.DynamicSchema.BM;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
    /// <summary>
    /// Answer control showing a row of radio buttons, one per configured SKS code.
    /// </summary>
    public class RadioButtonsGroup : AnswerControlBase, ICustomAnswerControl
    {
        /// <summary>
        /// Private subclass that marks the buttons this control creates, so the loops over
        /// panelButtons.Controls can pick them out from other children.
        /// </summary>
        private class RadioButtonEx : PrireRel.Controls.RadioButton
        {
            public RadioButtonEx() : base()
            {
            }
        }

        private PrireRel.Controls.Panel panelButtons;
        private System.ComponentModel.Container components = null;

        #region Constructor
        public RadioButtonsGroup()
        {
            InitializeComponent();
        }
        #endregion

        #region Component Designer generated code
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.panelButtons = new PrireRel.Controls.Panel();
            this.SuspendLayout();
            // 
            // panelButtons
            // 
            this.panelButtons.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelButtons.Location = new System.Drawing.Point(0, 0);
            this.panelButtons.Name = "panelButtons";
            this.panelButtons.Size = new System.Drawing.Size(460, 20);
            this.panelButtons.TabIndex = 0;
            // 
            // RadioButtonsGroup
            // 
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.Controls.Add(this.panelButtons);
            this.Name = "RadioButtonsGroup";
            this.Size = new System.Drawing.Size(460, 20);
            this.ResumeLayout(false);

        }
        #endregion

        #region Abstract Members Implementation
        /// <summary>
        /// Always reports valid, including when no button is checked.
        /// </summary>
        public override bool IsInputValid()
        {
            return true;
        }

        public override System.Collections.Hashtable GetAnswers()
        {
            System.Collections.Hashtable answers = new System.Collections.Hashtable();

            string value = "";
            // If no button is checked, value stays empty and an answer with an empty Value is
            // still returned; if several report Checked, the last one in panel order wins.
            foreach (Control clc in panelButtons.Controls)
            {
                if (clc.GetType().IsAssignableFrom(typeof(RadioButtonEx)))
                {
                    RadioButtonEx rdb = (RadioButtonEx)clc;
                    if (rdb.Checked)
                    {
                        value = (string)rdb.Tag;
                    }
                }
            }

            // The single answer uses SKSCode as both key and code, so both stay empty unless
            // Initialize found an SKSCode property.
            Answer ans = new Answer();
            ans.Key = SKSCode;
            ans.SKSCode = SKSCode;
            ans.Value = value;

            answers[ans.Key] = ans;

            return answers;
        }

        public override void SetAnswer(Answer answer)
        {
            // Matching is case-insensitive, so a Value of "yes" checks the button tagged "YES". A
            // null Value throws here, and a value that matches no Tag leaves the current check
            // state as it was.
            string value = ((string)answer.Value).ToLower();
            foreach (Control clc in panelButtons.Controls)
            {
                if (clc.GetType().IsAssignableFrom(typeof(RadioButtonEx)))
                {
                    RadioButtonEx rdb = (RadioButtonEx)clc;
                    if (((string)rdb.Tag).ToLower().Equals(value))
                    {
                        rdb.Checked = true;
                        // Stops at the first match, so a later button with the same Tag is never
                        // checked.
                        return;
                    }
                }
            }
        }
        #endregion

        public override void SetTabOrder(ref int index)
        {
            base.SetTabOrder(ref index);

            // Passes the shared counter by reference, so the buttons take the indices after the
            // control's own index, in panel order.
            foreach (Control clc in panelButtons.Controls)
            {
                if (clc.GetType().IsAssignableFrom(typeof(RadioButtonEx)))
                {
                    RadioButtonEx rdb = (RadioButtonEx)clc;
                    this.SetTabIndex(rdb, ref index);
                }
            }
        }

        #region ICustomAnswerControl Implementation
        public override void Initialize(DQAnswer ans)
        {
            int numberOfSks = 0;
            // Every key that starts with SKS is counted, including SKSCode itself, so the loop
            // below can probe one index past the numbered entries; the null check skips indices
            // that have no entry.
            foreach (System.Collections.DictionaryEntry entry in ans.AnswerControlProperties)
            {
                string key = (string)entry.Key;

                if (key.StartsWith("SKS"))
                    numberOfSks++;
            }

            string strWidth = (string)ans.AnswerControlProperties["Width"];
            // A non-numeric Width throws from int.Parse. A missing one leaves 0, which means the
            // width is taken from the laid-out buttons.
            int configuredWidth = strWidth == null ? 0 : int.Parse(strWidth);

            if (ans.AnswerControlProperties["SKSCode"] != null)
            {
                try
                {
                    this.SKSCode = (string)ans.AnswerControlProperties["SKSCode"];
                    ans.SKSCode = this.SKSCode;
                }
                catch (System.Exception)
                {
                }
            }

            int locationX = 4;
            for (int i = 1; i < numberOfSks + 1; i++)
            {
                // Keys are one-based with two digits: i = 1 reads SKS01 and i = 10 reads SKS10.
                string skscode = (string)ans.AnswerControlProperties["SKS" + i.ToString("00")];

                string strLables = (string)ans.AnswerControlProperties["showLabels"];
                // showLabels defaults to true when it is absent; any text other than True or False
                // (in any case) throws.
                bool labels =  strLables==null || bool.Parse(strLables);

                string strFixedWidth= (string)ans.AnswerControlProperties["fixedWidth"];
                int fixedWidth = strFixedWidth == null ? 0 : int.Parse(strFixedWidth);

                bool value = false;

                if (skscode != null){
                    this.AddRadioButton(skscode, labels, value, fixedWidth, ref locationX);
                }

            }
            // Example with two codes, no labels and no fixedWidth: each button is 20 wide, so
            // locationX goes 4, 28, 52 and the control ends up 52 wide unless Width was
            // configured.
            if (configuredWidth > 0)
                this.Width = configuredWidth;
            else
                this.Width = locationX;
        }

        private void AddRadioButton(string skscode, bool labels, bool value, int fixedWidth, ref int locationX)
        {
            RadioButtonEx rbOK = new RadioButtonEx();
            rbOK.Width = 20;
            rbOK.Height = 18;

            // With labels, the width becomes the measured text width plus 50; without labels, the
            // 20-pixel default holds.
            if (labels)
            {
                rbOK.Text = skscode;
                Graphics g = rbOK.CreateGraphics();
                rbOK.Width = (int)(g.MeasureString(skscode,
                                                  rbOK.Font).Width + 50);
                g.Dispose();
            }


            // The Tag carries the code that GetAnswers returns and SetAnswer compares against.
            rbOK.Tag = skscode;
            rbOK.Checked = value;
            // A positive fixedWidth overrides both the default width and the measured width.
            if (fixedWidth > 0)
            {
                rbOK.Width = fixedWidth;
            }

            rbOK.Left = locationX;
            // Moves the shared cursor past this button plus a 4-pixel gap; Initialize uses the
            // final value as the automatic width.
            locationX += rbOK.Width + 4;

            rbOK.CheckedChanged += new System.EventHandler(this.rb_CheckedChanged);
            rbOK.Enter += new System.EventHandler(this.rb_Enter);

            this.panelButtons.Controls.Add(rbOK);
        }

        private void rb_CheckedChanged(object sender, System.EventArgs e)
        {
            OnDirtyStateChange();
        }

        public string SKSCode
        {
            get { return _SKSCode; }
            set { _SKSCode = value; }
        }

        private void rb_Enter(object sender, System.EventArgs e)
        {
            OnRequestFocus((Control)sender, 0, 0);
        }

        private string _SKSCode = "";
        #endregion
    }
}
