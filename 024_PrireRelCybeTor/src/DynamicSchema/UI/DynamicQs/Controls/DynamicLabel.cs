using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
using PrireRel.CybeTor.DynamicSchema.BM;
using PrireRel.CybeTor.Controls;
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
	/// <summary>
	/// Summary description for DynamicLabel.
	/// </summary>
	public class DynamicLabel : AnswerControlBase,IResizableAnswerControl
	{
		private System.Windows.Forms.Label label1;
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

        /// <summary>
        ///  if The current Label is a hyperlink or no? added 19-11-2007 
        /// </summary>
        private bool _isLink = false;
        #region Construction and Dispose
        public DynamicLabel()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		#endregion
		#region Windows Form Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.label1 = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // label1
            // 
            this.label1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(328, 24);
            this.label1.TabIndex = 0;
            // 
            // DynamicLabel
            // 
            this.Controls.Add(this.label1);
            this.Name = "DynamicLabel";
            this.Size = new System.Drawing.Size(328, 24);
            this.Load += new System.EventHandler(this.DynamicLabel_Load);
            this.ResumeLayout(false);

        }
		#endregion

		/// <summary>
		/// A caption carries no answer, so the result is always an empty table and nothing from
		/// this control is stored.
		/// </summary>
		public override Hashtable GetAnswers()
		{
			// Tao ra 1 ket qua
			Hashtable AnsList = new Hashtable();
			return AnsList;
		}
		public override bool IsInputValid()
		{
            return true;
		}
		public override void Initialize(DQAnswer ans)
		{
            IsLink = false;
            // Properties of any other designer type leave the caption, width, alignment and font
            // untouched; only IsLink is reset.
            PropertyHelpers.LabelProperties props = ans.PropertiesDesigner as PropertyHelpers.LabelProperties;
			if(props!=null)
			{
                IsLink = props.IsLink;
                this.LabelText = props.Caption;
                // A width of -1 or less keeps the current width, 328 from the designer.
                if (props.Width> -1)
                {
                    this.Width = props.Width;
                }
                label1.TextAlign = props.TextAlign;
				// The new font keeps the current family and size and replaces only the style flags
				// from the designer properties.
				label1.Font = new Font(label1.Font, props.FontStyle);
			}
		}

		public override void SetAnswer(PrireRel.CybeTor.DynamicSchema.BM.Answer answer)
		{
			base.SetAnswer(answer);
		}


		public override void SetTabOrder(ref int index)
		{
		}
		#region IResizableAnswerControl Members
        public event SizeChangeEventHandler SizeChange;
        private void OnSizeChange()
        { if (SizeChange != null) {
                SizeChangeEventArgs args = GetSize();
                SizeChange(this, args);
            }
        }
        public event SizeChangeEventHandler BeforeSizeChange;
        protected void OnBeforeSizeChange()
        {
            if (BeforeSizeChange != null)
            {
                SizeChangeEventArgs args = GetSize();
                BeforeSizeChange(this, args);
            }
        }
        public event SizeChangeEventHandler AfterSizeChange;
        protected void OnAfterSizeChange()
        {
            if (AfterSizeChange != null)
            {
                SizeChangeEventArgs args = GetSize();
                AfterSizeChange(this, args);
            }
        }
        /// <summary>
        /// Reports the space the caption text needs when wrapped to the current width. The width
        /// first set here is always overwritten by the measured width, so the result can be
        /// narrower than the control.
        /// </summary>
        private SizeChangeEventArgs GetSize()
        {
            Label txtBox = label1;
            SizeChangeEventArgs ret = new SizeChangeEventArgs();
            ret.NewWidth = this.Width;
            Graphics g = txtBox.CreateGraphics();
            // MeasureString wraps at this.Width, so a longer caption adds height rather than
            // width. ToSize truncates the fractions, so 12.7 becomes 12.
            Size s = g.MeasureString(txtBox.Text, txtBox.Font, this.Width).ToSize();
            g.Dispose();
            ret.NewWidth = s.Width;
            ret.NewHeight = s.Height;
            return ret;
         }
        #endregion

        /// <summary>
        /// Size is reported once, on load; later changes to LabelText raise no SizeChange.
        /// </summary>
        private void DynamicLabel_Load(object sender, EventArgs e)
        {
           OnSizeChange();
        }

        /// <summary>
        /// Gets or sets the label.
        /// </summary>
        /// <value>The label.</value>
        public string LabelText
        {
            get
            {
                return label1.Text;
            }
            set
            {
                label1.Text = value;
            }
        }
        /// <summary>
        /// Gets or sets a value to decide if the label is a link or not. 
        /// </summary>
        /// <value><c>true</c> if this instance is link; otherwise, <c>false</c>.</value>
        public bool IsLink
        {
            get
            {
                return this._isLink;
            }
            set
            {
                this._isLink = value;
            }
        }
    }
}
