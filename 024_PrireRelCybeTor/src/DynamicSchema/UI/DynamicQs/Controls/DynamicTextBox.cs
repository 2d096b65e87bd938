/*
 * Provides a text answer control for dynamic questionnaires. Initialize configures the inner text
 * box from string-valued answer control properties. GetAnswers and SetAnswer move its text in and
 * out as a single Answer keyed by SKSCode, and IsInputValid checks it against the chosen
 * validation rule. Every text change marks the control dirty, may resize it and re-signals
 * validity. For multiline boxes with a SizeChange listener, AdjustSize recomputes the height from
 * the line count and raises BeforeSizeChange, SizeChange and AfterSizeChange around the resize,
 * each carrying the caret position.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.DynamicSchema.BM;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
using PrireRel.CybeTor.Controls;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;
using System.Runtime.InteropServices;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
	/// <summary>
	/// Summary description for DynamicTextBox.
	/// </summary>
	public class DynamicTextBox : AnswerControlBase, IResizableAnswerControl
	{
        private PrireRel.Controls.TextBox textBox1;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;
		/// <summary>
		/// Height configured by Initialize; AdjustSize only resizes to heights above this value.
		/// </summary>
		private int _originalHeight;
        /// <summary>
        /// Key and code of the answer. It must be set, normally by Initialize, before GetAnswers
        /// runs, because a null Hashtable key throws.
        /// </summary>
        public string SKSCode;
        /// <summary>
        /// Rule used by IsInputValid; Initialize sets it to None when no ValidationRules property
        /// is given.
        /// </summary>
        private TextFieldValidators _validationRule;

        /// <summary>
        /// Raised only by AdjustSize, and having a listener is what lets AdjustSize resize at all;
        /// BeforeSizeChange and AfterSizeChange fire before and after it.
        /// </summary>
        public event SizeChangeEventHandler SizeChange;
        public event SizeChangeEventHandler BeforeSizeChange;
        public event SizeChangeEventHandler AfterSizeChange;

        
        public DynamicTextBox()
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

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.textBox1 = new PrireRel.Controls.TextBox();
            this.SuspendLayout();
            // 
            // textBox1
            // 
            this.textBox1.Dock = System.Windows.Forms.DockStyle.Top;
            this.textBox1.Font = new System.Drawing.Font("Verdana", 8F);
            this.textBox1.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBox1.Location = new System.Drawing.Point(0, 0);
            this.textBox1.Name = "textBox1";
            this.textBox1.Size = new System.Drawing.Size(412, 20);
            this.textBox1.TabIndex = 0;
            this.textBox1.Text = "";
            this.textBox1.TabIndexChanged += new System.EventHandler(this.textBox1_TabIndexChanged);
            this.textBox1.Enter += new System.EventHandler(this.textBox1_Enter);
            // 
            // DynamicTextBox
            // 
            this.Controls.Add(this.textBox1);
            this.Name = "DynamicTextBox";
            this.Size = new System.Drawing.Size(412, 20);
            this.ResumeLayout(false);

		}
		#endregion
	    
		/// <summary>
		/// Wraps the current text in one Answer keyed by SKSCode, so the table always holds exactly
		/// one entry.
		/// </summary>
		public override Hashtable GetAnswers()
		{
			Answer ans = new Answer();
         ans.Key=this.SKSCode;
			ans.SKSCode=this.SKSCode;
			ans.Value=this.textBox1.Text;
			return new Hashtable{{ans.Key,ans}};
		}

		public override void SetAnswer(Answer answer)
		{
			if(this.textBox1 != null)
			{
				// The answer value is cast to string, and a null value empties the box. A changed
				// text raises TextChanged once Initialize has subscribed, marking the control
				// dirty.
				this.textBox1.Text=(string)answer.Value;
			}
		}

		public override bool IsInputValid()
		{
			ValidationMethod vm = ValidationMethod.Undefined;

			string sValue = textBox1.Text;

			// Maps the configured rule to the shared validator's method; None maps to Undefined,
			// and any enum value not listed here throws instead of passing.
			switch(this.ValidationRule)
			{
				case TextFieldValidators.None		: vm = ValidationMethod.Undefined;		break;
				case TextFieldValidators.CPR		: vm = ValidationMethod.CPR;			break;
				case TextFieldValidators.Email	    : vm = ValidationMethod.Email;			break;
				case TextFieldValidators.Numeric	: vm = ValidationMethod.Integer;		break;
				case TextFieldValidators.ToothName	: vm = ValidationMethod.ToothLocation;	break;
				default:
					throw(new Exception("Unsupported Validation rule " + this.ValidationRule.ToString()));
			}

			bool isValid = PrireRel.CybeTor.Controls.Validators.IsValid(sValue,vm);

			// LastError is cleared on success so an earlier failure message does not remain.
			this.LastError = isValid ? "" : PrireRel.CybeTor.Controls.Validators.GetErrorMessage(vm);

			return(isValid);

		}

		/// <summary>
		/// Base numbering runs first, then the inner text box is numbered from the same counter.
		/// The counter is passed by reference so later controls continue from the updated value.
		/// </summary>
		public override void SetTabOrder(ref int index)
		{
			base.SetTabOrder (ref index);

			this.SetTabIndex(this.textBox1, ref index);	
		}


		public override void Initialize(DQAnswer ans)
		{
            // TextChanged is hooked here rather than in the designer code, so later steps that
            // change the text, such as DefaultValue, already trigger dirty, resize and validity
            // handling.
            this.textBox1.TextChanged += new EventHandler(textBox1_TextChanged);
            this.SKSCode = ans.SKSCode;
            // An explicit SKSCode property overrides the answer's own code and is written back to
            // the answer so both agree. Each property below is parsed separately, and a bad value
            // is swallowed, leaving that setting as it was.
            if (ans.AnswerControlProperties["SKSCode"] != null)
            {
                try
                {
                    this.SKSCode = (string)ans.AnswerControlProperties["SKSCode"];
                    ans.SKSCode = this.SKSCode;
                }
                catch (Exception)
                { 
                }
            }
            

            if (ans.AnswerControlProperties["Width"] != null)
            {
                try
                {
                    // Width is applied to both the inner box and the control so they match;
                    // ActualWidth reports the inner box's width.
                    int width = int.Parse((string)ans.AnswerControlProperties["Width"]);
                    this.textBox1.Width = width;
                    this.Width = width;
                }
                catch (Exception){ }
            }

			if(ans.AnswerControlProperties["MaxLength"] != null)
			{
				try
				{
					int nMaxLength = int.Parse((string)ans.AnswerControlProperties["MaxLength"]);
                    this.textBox1.MaxLength = nMaxLength;
				}
				catch(Exception){}
			}

			if(ans.AnswerControlProperties["Multiline"] != null)
			{
				try
				{
					// Multiline also turns on AcceptsReturn, so Enter inserts a new line in the
					// box.
					bool bMultiLine = bool.Parse((string)ans.AnswerControlProperties["Multiline"]);
                    this.textBox1.Multiline = bMultiLine;
                    this.textBox1.AcceptsReturn = bMultiLine;

				}
				catch(Exception){}
			}

			if(ans.AnswerControlProperties["Height"] != null)
			{
				try
				{
					// Height sets the control, the inner box and OriginalHeight together, making
					// it the floor for AdjustSize.
					int height = int.Parse((string)ans.AnswerControlProperties["Height"]);
					this.Height=height;
                    this.textBox1.Height = height;
					this.OriginalHeight=height;
				}
				catch(Exception){}
			}

			if(ans.AnswerControlProperties["ValidationRules"] != null)
			{
				try
				{
                    // An unrecognised rule name leaves ValidationRule at its previous value; only
                    // a missing property forces None.
                    this.ValidationRule = (TextFieldValidators)System.Enum.Parse(typeof(TextFieldValidators),(string)ans.AnswerControlProperties["ValidationRules"]);
				}
				catch(Exception){}
			}
			else
			{
				this.ValidationRule = TextFieldValidators.None;
			}

			if(ans.AnswerControlProperties["ReadOnly"] != null)
			{
				try
				{
					bool readOnly = bool.Parse((string)ans.AnswerControlProperties["ReadOnly"]);
                    this.textBox1.ReadOnly = readOnly;
				}
				catch(Exception) { }
			}

            if (ans.AnswerControlProperties["DefaultValue"] != null)
            {
                try
                {
                    string d = (string)ans.AnswerControlProperties["DefaultValue"];
                    // Applied after TextChanged is hooked, so a default value counts as a text
                    // change.
                    this.textBox1.Text = d;


                }
                catch (Exception) { }
            }

            // Uses ContainsKey instead of a null check, so a key present with a null value reaches
            // Enum.Parse; the resulting exception is swallowed.
            if (ans.AnswerControlProperties.ContainsKey("TextAlign"))
			{
				try
				{
					string ta = (string)ans.AnswerControlProperties["TextAlign"];
					HorizontalAlignment ha = (HorizontalAlignment)Enum.Parse(typeof(HorizontalAlignment),ta);
					this.textBox1.TextAlign = ha;
				}
				catch(Exception){}
			}



		}

	    
	    #region IResizeableAnswerControl Members
        public int OriginalHeight
	    {
	        get { return this._originalHeight; }
		    set { this._originalHeight = value; }
	    }
        #endregion


		private void textBox1_TextChanged(object sender, System.EventArgs e)
		{
			// Dirty notification comes first, then the possible resize, then the validity
			// notification.
			this.OnDirtyStateChange();
			this.AdjustSize();
			this.OnValidStateChange();


		}

        public TextFieldValidators ValidationRule
        {
            get { return this._validationRule; }
            set { this._validationRule = value; }
        }

        #region Win32Api structure and API calls

        [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto)]
        private struct POINTAPI
        {
            public int x;
            public int y;
        }

        [DllImport("user32.dll", SetLastError = true, CharSet = CharSet.Auto)]
        private static extern bool GetCaretPos(ref POINTAPI lpPoint);

        [DllImport("user32.dll", SetLastError = true, CharSet = System.Runtime.InteropServices.CharSet.Auto)]
        private static extern bool SetCaretPos(int x, int y);

        #endregion Win32Api structure and API calls

        #region getCursorPos
        /// <summary>
        /// GetCaretPos reports the caret relative to the text box that owns it. The point is mapped
        /// to screen coordinates through the text box, then back into this control's coordinates.
        /// If the call fails, pt keeps its zero fields and (0,0) is mapped.
        /// </summary>
        private Point getcursorPos()
        {
            POINTAPI pt = new POINTAPI();

            GetCaretPos(ref pt);

            Point p = new Point(pt.x, pt.y);

            return PointToClient(this.textBox1.PointToScreen(p));
            
        }

        #endregion getCursorPos

        /// <summary>
        /// Runs only for multiline boxes that have a SizeChange listener. NewWidth is never set
        /// here, so width values passed to handlers are 0.
        /// </summary>
        private void AdjustSize()
        {
            if (this.SizeChange != null)
            {
                if (this.textBox1.Multiline)
                {
                    SizeChangeEventArgs scea = new SizeChangeEventArgs();

                    scea.NewHeight = this.getnewheight();
                    scea.CursorPos = this.getcursorPos();

                    // The new height must exceed OriginalHeight and differ from the current
                    // height. With OriginalHeight 40, a computed 52 resizes, while 20 or 40 leaves
                    // the box as it is.
                    if (scea.NewHeight > this.OriginalHeight && scea.NewHeight != this.Height)
                    {
                        OnBeforeSizeChange(scea.NewHeight, scea.NewWidth);
                        this.Height = scea.NewHeight;
                        this.textBox1.Height = scea.NewHeight;
                        this.SizeChange(this, scea);
                        OnAfterSizeChange(scea.NewHeight, scea.NewWidth);
                    }
                }
            }
        }

        protected void OnBeforeSizeChange(int newHeight, int newWidth)
        {
            if (this.BeforeSizeChange != null)
            {
                SizeChangeEventArgs scea = new SizeChangeEventArgs();
                scea.NewHeight = newHeight;
                scea.NewWidth = newWidth;
                scea.CursorPos = this.getcursorPos();
                scea.Sender = this;

                this.BeforeSizeChange(this, scea);
            }
        }

        protected void OnAfterSizeChange(int newHeight, int newWidth)
        {
            if (this.AfterSizeChange != null)
            {
                SizeChangeEventArgs scea = new SizeChangeEventArgs();
                scea.NewHeight = newHeight;
                scea.NewWidth = newWidth;
                scea.CursorPos = this.getcursorPos();
                scea.Sender = this;

                this.AfterSizeChange(this, scea);
            }
        }

        /// <summary>
        /// Height is the measured height of one "A" times the line count plus one, with a 20-pixel
        /// minimum that is also forced for single-line text. A 13-pixel line and 3 lines give 13 ×
        /// 4 = 52. One line gives 20, and an empty box with 0 lines gives 13, raised to 20.
        /// </summary>
        private int getnewheight()
        {
            // The Graphics object from CreateGraphics belongs to the caller, so it is disposed
            // right after measuring.
            Graphics g = this.textBox1.CreateGraphics();
            int lineHeight = (int)DynamicSchemaHelper.MeasureString("A", g, this.textBox1.Font).Height;
            g.Dispose();
            int numLines = this.textBox1.Lines.Length;
            int height = (lineHeight * (numLines + 1));
            if ((height < 20) || (numLines == 1)) return 20;
            return height;
        }

        private void textBox1_TabIndexChanged(object sender, System.EventArgs e)
        {
            
        }

        /// <summary>
        /// Entering the box writes its tab index to the console and asks the base class to focus
        /// the inner box at offset (0,0).
        /// </summary>
        private void textBox1_Enter(object sender, System.EventArgs e)
        {
            System.Console.WriteLine("TabIndex {0} {1}", this, this.textBox1.TabIndex);
            this.OnRequestFocus(this.textBox1, 0,0);
        }

        public int ActualWidth
        {
            get 
            {
                return this.textBox1.Width;
            }
        }

        /// <summary>
        /// Falls back to Left when the inner box does not exist.
        /// </summary>
        public HorizontalAlignment TextAlign
        {
            get 
            {
                if (this.textBox1 != null)
                {
                    return this.textBox1.TextAlign;
                }
                return HorizontalAlignment.Left;
            }
        }

    }
}
