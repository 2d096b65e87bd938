using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
    public class ArrayEventArgs : System.EventArgs
    {
        public int ElementIndex;

        public ArrayEventArgs()
        {

        }
    }

    public class ctrlCheckBoxArray : System.Windows.Forms.UserControl
    {
        internal PrireRel.ObdeRa.Controls.Panel panelBackGround;
        internal PrireRel.ObdeRa.Controls.Panel panelA;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxA;
        internal PrireRel.ObdeRa.Controls.Panel panelB;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxB;
        internal PrireRel.ObdeRa.Controls.Panel panelC;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxC;
        internal PrireRel.ObdeRa.Controls.Panel panelD;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxD;

        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

        /// <summary>
        /// The collection of checkbox types present in this collection.
        /// </summary>
        private PrireRel.ObdeRa.Controls.CheckBox[] _arrCheckBoxes;

        /// <summary>
        /// To be used by the subscribers to this events - more refined version
        /// of the event than the 'CheckedChanged' because this also indicates 
        /// which item has been changed.
        /// </summary>
        public event EventHandler<ArrayEventArgs> ArrayCheckedChange;

        /// <summary>
        /// To be called when a check item has been changed.
        /// </summary>
        /// <param name="e"></param>
        protected virtual void OnCheckedChange(ArrayEventArgs e)
        {
            if (ArrayCheckedChange != null)
            {
                ArrayCheckedChange(this, e);
            }
        }

        //by default, show all borders
        private bool _boolShowBorders = true;

        /// <summary>
        /// constructor - builds an array of checkbox types and hooks up the
        /// resize and checked changed event handlers.
        /// </summary>
        public ctrlCheckBoxArray()
        {
            InitializeComponent();

            //build the array.
            _arrCheckBoxes = new PrireRel.ObdeRa.Controls.CheckBox[]{
                checkBoxA, checkBoxB, checkBoxC, checkBoxD };

            this.Resize += new EventHandler(ctrlCheckBoxArray_Resize);

            this.checkBoxA.CheckedChanged += new EventHandler(checkBoxArray_CheckedChanged);
            this.checkBoxB.CheckedChanged += new EventHandler(checkBoxArray_CheckedChanged);
            this.checkBoxC.CheckedChanged += new EventHandler(checkBoxArray_CheckedChanged);
            this.checkBoxD.CheckedChanged += new EventHandler(checkBoxArray_CheckedChanged);
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.panelBackGround = new PrireRel.ObdeRa.Controls.Panel();
            this.panelA = new PrireRel.ObdeRa.Controls.Panel();            
            this.checkBoxA = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panelB = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxB = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panelC = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxC = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panelD = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxD = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panelBackGround.SuspendLayout();
            this.panelA.SuspendLayout();
            this.panelB.SuspendLayout();
            this.panelC.SuspendLayout();
            this.panelD.SuspendLayout();
            this.SuspendLayout();
            
            //
            // panelBackGround
            //
            this.panelBackGround.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panelBackGround.BackColor2 = System.Drawing.Color.White;
            this.panelBackGround.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelBackGround.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelBackGround.Controls.Add(this.panelA);
            this.panelBackGround.Controls.Add(this.panelB);
            this.panelBackGround.Controls.Add(this.panelC);
            this.panelBackGround.Controls.Add(this.panelD);
            this.panelBackGround.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelBackGround.Location = new System.Drawing.Point(0, 0);
            this.panelBackGround.Name = "panelBackGround";
            this.panelBackGround.Size = new System.Drawing.Size(256, 24);
            this.panelBackGround.TabIndex = 64;
            //
            // panelA
            //
            this.panelA.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panelA.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panelA.BackColor2 = System.Drawing.Color.White;
            this.panelA.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelA.Controls.Add(this.checkBoxA);
            this.panelA.Location = new System.Drawing.Point(0, 0);
            this.panelA.Name = "panelA";
            this.panelA.Size = new System.Drawing.Size(64, 24);
            this.panelA.TabIndex = 67;
            // 
            // checkBoxA
            // 
            this.checkBoxA.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxA.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.checkBoxA.Checked = true;
            this.checkBoxA.CheckState = System.Windows.Forms.CheckState.Indeterminate;
            this.checkBoxA.Dock = DockStyle.Fill;
            this.checkBoxA.FlatStyle = FlatStyle.Flat;
            this.checkBoxA.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxA.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxA.Location = new System.Drawing.Point(0, 0);
            this.checkBoxA.Name = "checkBoxA";
            this.checkBoxA.Size = new System.Drawing.Size(64, 24);
            this.checkBoxA.TabIndex = 1;
            this.checkBoxA.Text = "    ";
            this.checkBoxA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            //
            // panelB
            //
            this.panelB.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panelB.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panelB.BackColor2 = System.Drawing.Color.White;
            this.panelB.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelB.Controls.Add(this.checkBoxB);
            this.panelB.Location = new System.Drawing.Point(64, 0);
            this.panelB.Name = "panelB";
            this.panelB.Size = new System.Drawing.Size(64, 24);
            this.panelB.TabIndex = 66;
            // 
            // checkBoxB
            // 
            this.checkBoxB.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxB.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.checkBoxB.Checked = true;
            this.checkBoxB.CheckState = System.Windows.Forms.CheckState.Indeterminate;
            this.checkBoxB.Dock = DockStyle.Fill;
            this.checkBoxB.FlatStyle = FlatStyle.Flat;
            this.checkBoxB.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxB.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxB.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxB.Location = new System.Drawing.Point(0, 0);
            this.checkBoxB.Name = "checkBoxB";
            this.checkBoxB.Size = new System.Drawing.Size(64, 24);
            this.checkBoxB.TabIndex = 2;
            this.checkBoxB.Text = "    ";
            this.checkBoxB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            //
            // panelC
            //
            this.panelC.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panelC.BackColor2 = System.Drawing.Color.White;
            this.panelC.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelC.Controls.Add(this.checkBoxC);
            this.panelC.Location = new System.Drawing.Point(128, 0);
            this.panelC.Name = "panelC";
            this.panelC.Size = new System.Drawing.Size(64, 24);
            this.panelC.TabIndex = 65;
            // 
            // checkBoxC
            // 
            this.checkBoxC.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxC.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.checkBoxC.Checked = true;
            this.checkBoxC.CheckState = System.Windows.Forms.CheckState.Indeterminate;
            this.checkBoxC.Dock = DockStyle.Fill;
            this.checkBoxC.FlatStyle = FlatStyle.Flat;
            this.checkBoxC.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxC.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxC.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxC.Location = new System.Drawing.Point(0, 0);
            this.checkBoxC.Name = "checkBoxC";
            this.checkBoxC.Size = new System.Drawing.Size(64, 24);
            this.checkBoxC.TabIndex = 2;
            this.checkBoxC.Text = "    ";
            this.checkBoxC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            //
            // panelD
            //
            this.panelD.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panelD.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panelD.BackColor2 = System.Drawing.Color.White;
            this.panelD.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelD.Controls.Add(this.checkBoxD);
            this.panelD.Location = new System.Drawing.Point(192, 0);
            this.panelD.Name = "panelD";
            this.panelD.Size = new System.Drawing.Size(64, 24);
            this.panelD.TabIndex = 64;
            // 
            // checkBoxD
            // 
            this.checkBoxD.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxD.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.checkBoxD.Checked = true;
            this.checkBoxD.CheckState = System.Windows.Forms.CheckState.Indeterminate;
            this.checkBoxD.Dock = DockStyle.Fill;
            this.checkBoxD.FlatStyle = FlatStyle.Flat;
            this.checkBoxD.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxD.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxD.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxD.Location = new System.Drawing.Point(0, 0);
            this.checkBoxD.Name = "checkBoxD";
            this.checkBoxD.Size = new System.Drawing.Size(64, 24);
            this.checkBoxD.TabIndex = 2;
            this.checkBoxD.Text = "    ";
            this.checkBoxD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            //
            // ctrlCheckBoxArray
            //
            this.Controls.Add(this.panelBackGround);
            this.Name = "ctrlCheckBoxArray";
            this.Size = new System.Drawing.Size(256, 24);
            this.panelBackGround.ResumeLayout(false);
            this.panelA.ResumeLayout(false);
            this.panelB.ResumeLayout(false);
            this.panelC.ResumeLayout(false);
            this.panelD.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion


        /// <summary>
        /// Gets or sets whether the check box in the first slot (grade 4) should be present in the collection.
        /// </summary>
        public bool ShowADash
        {
            get
            {
                return this.checkBoxA.Visible;
            }
            set
            {
                this.checkBoxA.Visible = value;

            }
        }
        /// <summary>
        /// Gets or sets whether the check box in the second slot (grade 3) should be present in the collection.
        /// </summary>
        public bool ShowBDash
        {
            get
            {
                return this.checkBoxB.Visible;
            }
            set
            {
                this.checkBoxB.Visible = value;
            }
        }

        /// <summary>
        /// Gets or sets whether the check box in the third slot (grade 2) should be present in the collection.
        /// </summary>
        public bool ShowCDash
        {
            get
            {
                return this.checkBoxC.Visible;
            }
            set
            {
                this.checkBoxC.Visible = value;
            }
        }

        /// <summary>
        /// Gets or sets whether the check box in the fourth slot (grade 1) should be present in the collection.
        /// </summary>
        public bool ShowDDash
        {
            get
            {
                return this.checkBoxD.Visible;
            }
            set
            {
                this.checkBoxD.Visible = value;
            }
        }

        /// <summary>
        /// Gets or sets whether the outermost four borders should be drawn around this array.
        /// </summary>
        public bool ShowBorders
        {
            get
            {
                return _boolShowBorders;
            }

            set
            {
                if (_boolShowBorders != value)
                {
                    _boolShowBorders = value;
                    if (_boolShowBorders)
                    {
                        this.panelA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
                        this.panelB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
                        this.panelC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
                        this.panelD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
                        this.panelBackGround.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
                    }
                    else
                    {
                        this.panelA.BorderStyle = System.Windows.Forms.BorderStyle.None;
                        this.panelB.BorderStyle = System.Windows.Forms.BorderStyle.None;
                        this.panelC.BorderStyle = System.Windows.Forms.BorderStyle.None;
                        this.panelD.BorderStyle = System.Windows.Forms.BorderStyle.None;
                        this.panelBackGround.BorderStyle = System.Windows.Forms.BorderStyle.None;
                    }
                }
            }
        }

        /// <summary>
        /// Gets or sets the state of the check box in the first slot (grade 4)
        /// </summary>
        public bool ADashChecked
        {
            get
            {
                return this.checkBoxA.Checked;
            }
            set
            {
                this.checkBoxA.Checked = value;
            }
        }

        /// <summary>
        /// Gets or sets the state of the check box in the second slot (grade 3)
        /// </summary>
        public bool BDashChecked
        {
            get
            {
                return this.checkBoxB.Checked;
            }
            set
            {
                this.checkBoxB.Checked = value;
            }
        }

        /// <summary>
        /// Gets or sets the state of the check box in the third slot (grade 2)
        /// </summary>
        public bool CDashChecked
        {
            get
            {
                return this.checkBoxC.Checked;
            }
            set
            {
                this.checkBoxC.Checked = value;
            }
        }
        
        /// <summary>
        /// Gets or sets the state of the check box in the fourth slot (grade 1)
        /// </summary>
        public bool DDashChecked
        {
            get
            {
                return this.checkBoxD.Checked;
            }
            set
            {
                this.checkBoxD.Checked = value;
            }
        }

        /// <summary>
        /// Gets or sets whether the check box in slot 1 is enabled.
        /// </summary>
        public bool ADashEnabled
        {
            get
            {
                return this.checkBoxA.Enabled;
            }
            set
            {
                this.checkBoxA.Enabled = value;
            }
        }

        /// <summary>
        /// Gets or sets whether the check box in slot 2 is enabled.
        /// </summary>
        public bool BDashEnabled
        {
            get
            {
                return this.checkBoxB.Enabled;
            }
            set
            {
                this.checkBoxB.Enabled = value;
            }
        }

        /// <summary>
        /// Gets or sets whether the check box in slot 3 is enabled.
        /// </summary>
        public bool CDashEnabled
        {
            get
            {
                return this.checkBoxC.Enabled;
            }
            set
            {
                this.checkBoxC.Enabled = value;
            }
        }

        /// <summary>
        /// Gets or sets whether the check box in slot 4 is enabled.
        /// </summary>
        public bool DDashEnabled
        {
            get
            {
                return this.checkBoxD.Enabled;
            }
            set
            {
                this.checkBoxD.Enabled = value;
            }
        }

        /// <summary>
        /// access member for the array of checkbox elements
        /// </summary>
        /// <param name="index"></param>
        /// <returns></returns>
        public PrireRel.ObdeRa.Controls.CheckBox getCheckBoxItem(int index)
        {
            return _arrCheckBoxes[index];
        }

        #region private event handlers

        /// <summary>
        /// adjusts the width and position of the individual panels when the collection is resized.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ctrlCheckBoxArray_Resize(object sender, EventArgs e)
        {
            int newWidth = this.Width / 4;

            panelA.Width = panelB.Width = panelC.Width = panelD.Width = newWidth;

            // Set the location "left" of panel A, B, C and D:
            this.panelA.Left = 0;
            this.panelB.Left = this.panelA.Left + newWidth;
            this.panelC.Left = this.panelB.Left + newWidth;
            this.panelD.Left = this.panelC.Left + newWidth;

        }

        /// <summary>
        /// Handles a situation when check box states change, return an indication of
        /// the check box which was changed.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void checkBoxArray_CheckedChanged(object sender, EventArgs e)
        {
            ArrayEventArgs newEventArgs = new ArrayEventArgs();

            if (sender.Equals(this.checkBoxA))
            {
                newEventArgs.ElementIndex = 0; 
            }
            else if (sender.Equals(this.checkBoxB))
            {
                newEventArgs.ElementIndex = 1; 
            }
            else if (sender.Equals(this.checkBoxC))
            {
                newEventArgs.ElementIndex = 2; 
            }
            else if (sender.Equals(this.checkBoxD))
            {
                newEventArgs.ElementIndex = 3; 
            }
            log.Debug("Firing checkBoxArray_CheckedChanged with " + newEventArgs.ElementIndex.ToString());
            this.OnCheckedChange(newEventArgs);
        }
        #endregion

        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
    }
}
