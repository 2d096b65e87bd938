namespace PrireRel.Controls
{
    public class CheckBoxYesNo : System.Windows.Forms.UserControl
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

        public CheckBoxYesNo()
        {
            InitializeComponent();
            radioButtonYes.CheckedChanged += new System.EventHandler(checkedChanged);
            radioButtonNo.CheckedChanged += new System.EventHandler(checkedChanged);
        }

        #region Egenskaber a la Combobox
        public enum Choices { Undetermined, Yes, No, Unknown }
        /// <summary>
        /// Returns or sets the currently selected choice
        /// Ie, Undetermined: none selected, Yes -> Ja, No -> Nej
        /// </summary>
        public CheckBoxYesNo.Choices Value
        {
            get
            {
                if ((!radioButtonYes.Checked) && (!radioButtonNo.Checked))
                    return Choices.Undetermined;
                else if (radioButtonYes.Checked)
                    return Choices.Yes;
                else
                    return Choices.No;

            }
            set
            {
                if (value == Choices.Undetermined)
                {
                    radioButtonYes.Checked = radioButtonNo.Checked = false;
                }
                if (value == Choices.No)
                {
                    radioButtonNo.Checked = true;
                }
                if (value == Choices.Yes)
                {
                    radioButtonYes.Checked = true;
                }
                OnValueChanged(System.EventArgs.Empty);
            }
        }

        public event System.EventHandler ValueChanged;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                radioButtonYes.CheckedChanged -= new System.EventHandler(checkedChanged);
                radioButtonNo.CheckedChanged -= new System.EventHandler(checkedChanged);
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #endregion

        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.radioButtonYes = new System.Windows.Forms.CheckBox();
            this.radioButtonNo = new System.Windows.Forms.CheckBox();
            this.SuspendLayout();
            // 
            // radioButtonYes
            // 
            this.radioButtonYes.BackColor = System.Drawing.Color.Transparent;
            this.radioButtonYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.radioButtonYes.Font = new System.Drawing.Font("Verdana", 8F);
            this.radioButtonYes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.radioButtonYes.Location = new System.Drawing.Point(8, -1);
            this.radioButtonYes.Name = "radioButtonYes";
            this.radioButtonYes.Size = new System.Drawing.Size(40, 24);
            this.radioButtonYes.TabIndex = 0;
            this.radioButtonYes.Text = "Ja";
            this.radioButtonYes.UseVisualStyleBackColor = false;
            // 
            // radioButtonNo
            // 
            this.radioButtonNo.BackColor = System.Drawing.Color.Transparent;
            this.radioButtonNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.radioButtonNo.Font = new System.Drawing.Font("Verdana", 8F);
            this.radioButtonNo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.radioButtonNo.Location = new System.Drawing.Point(49, -1);
            this.radioButtonNo.Name = "radioButtonNo";
            this.radioButtonNo.Size = new System.Drawing.Size(43, 24);
            this.radioButtonNo.TabIndex = 1;
            this.radioButtonNo.Text = "Nej";
            this.radioButtonNo.UseVisualStyleBackColor = false;
            // 
            // CheckBoxYesNo
            // 
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.Controls.Add(this.radioButtonNo);
            this.Controls.Add(this.radioButtonYes);
            this.Name = "CheckBoxYesNo";
            this.Size = new System.Drawing.Size(96, 24);
            this.ResumeLayout(false);

        }

        private System.Windows.Forms.CheckBox radioButtonYes;
        private System.Windows.Forms.CheckBox radioButtonNo;

        #endregion

        protected virtual void OnValueChanged(System.EventArgs e)
        {
            if (ValueChanged != null)
            {
                ValueChanged(this, e);
            }
        }

        void checkedChanged(object sender, System.EventArgs e)
        {
            radioButtonYes.CheckedChanged -= new System.EventHandler(checkedChanged);
            radioButtonNo.CheckedChanged -= new System.EventHandler(checkedChanged);

            if (sender.Equals(radioButtonNo))
            {
                if (radioButtonNo.Checked)
                {
                    radioButtonYes.Checked = false;
                }
            }
            if (sender.Equals(radioButtonYes))
            {
                if (radioButtonYes.Checked)
                {
                    radioButtonNo.Checked = false;
                }
            }

            OnValueChanged(System.EventArgs.Empty);

            radioButtonYes.CheckedChanged += new System.EventHandler(checkedChanged);
            radioButtonNo.CheckedChanged += new System.EventHandler(checkedChanged);
        }
    }
}
