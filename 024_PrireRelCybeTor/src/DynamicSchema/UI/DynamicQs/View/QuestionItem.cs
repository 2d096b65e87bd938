using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Controls.Interfaces;
using PrireRel.Framework;
using PrireRel.CybeTor.DynamicSchema.BM;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls;
using SizeChangeEventHandler = PrireRel.CybeTor.Controls.SizeChangeEventHandler;
using PrireRel.CybeTor.Controls;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View
{
	public class QuestionItem : UserControl, IResizableAnswerControl, IPrintableControl
	{
		private System.Windows.Forms.Label lblQuestion;
		private System.Windows.Forms.Panel mAnsCtl;
		private PrireRel.Controls.Panel panelAnswers;
		private System.Windows.Forms.Panel panel1;
		private System.Windows.Forms.ErrorProvider errorProvider1;
		private System.ComponentModel.Container components;
		internal int QuestionWidth;
		private DQObject dqObject;

		public event SizeChangeEventHandler SizeChange;
		public event SizeChangeEventHandler BeforeSizeChange;
		public event SizeChangeEventHandler AfterSizeChange;
		public event EventHandler FieldChanged;
		public event EventHandler RequestFocus;

		public QuestionItem()
		{
			InitializeComponent();
		}

		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if( components != null )
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		private void InitializeComponent()
		{
            this.lblQuestion = new System.Windows.Forms.Label();
            this.panelAnswers = new PrireRel.Controls.Panel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider();
            this.SuspendLayout();
            // 
            // lblQuestion
            // 
            this.lblQuestion.Dock = System.Windows.Forms.DockStyle.Left;
            this.lblQuestion.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblQuestion.Location = new System.Drawing.Point(1, 1);
            this.lblQuestion.Name = "lblQuestion";
            this.lblQuestion.Size = new System.Drawing.Size(107, 20);
            this.lblQuestion.TabIndex = 0;
            this.lblQuestion.Text = "Question Text";
            this.lblQuestion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panelAnswers
            // 
            this.panelAnswers.BorderColor = System.Drawing.Color.Crimson;
            this.panelAnswers.BorderWidth = 0;
            this.panelAnswers.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelAnswers.Location = new System.Drawing.Point(128, 1);
            this.panelAnswers.Name = "panelAnswers";
            this.panelAnswers.Size = new System.Drawing.Size(179, 20);
            this.panelAnswers.TabIndex = 1;
            // 
            // panel1
            // 
            this.panel1.Dock = System.Windows.Forms.DockStyle.Left;
            this.panel1.Location = new System.Drawing.Point(108, 1);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(20, 20);
            this.panel1.TabIndex = 2;
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            // 
            // QuestionItem
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.panelAnswers);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.lblQuestion);
            this.DockPadding.All = 1;
            this.Name = "QuestionItem";
            this.Size = new System.Drawing.Size(308, 22);
            this.Resize += new System.EventHandler(this.QuestionItem_Resize);
            this.Paint += new System.Windows.Forms.PaintEventHandler(this.QuestionItem_Paint);
            this.ResumeLayout(false);

		}
		#endregion
		#region Public Properties
		
		public override String Text
		{
			get { return lblQuestion.Text; }
			set
			{
				string val = value;
				// Literal backslash-t sequences in question text become four spaces. A real tab
				// character is left alone.
				val = val.Replace( "\\t", "    " );
				lblQuestion.Text = val;
			}
		}

		/// <summary>
		/// Set the width of the label.
		/// </summary>
		/// <param name="w"></param>
		public void SetLabelWidth( int w )
		{
			lblQuestion.Width = w;
			QuestionWidth = w;
		}

		/// <summary>
		/// Set the font to used by the question label
		/// </summary>
		/// <param name="f"></param>
		internal void SetLabelFont( Font f )
		{
			lblQuestion.Font = f;
		}

		/// <summary>
		/// Set the Answer control for the QIB.
		/// </summary>
		/// <param name="ctl"></param>
		public void SetAnswerControl( Panel ctl )
		{
			// The panel is added once and handlers are attached once. Calling this again adds a
			// second panel, while mAnsCtl points only at the newest one.
			mAnsCtl = ctl;
			panelAnswers.Controls.Add( ctl );
			AddValidStateEventHandlers( ctl );
			AddResizeableEventHandlers( ctl );
			// The item is sized right away so it fits the new answers before any child raises
			// SizeChange.
			DoResize();
		}


		/// <summary>
		/// Go through and add valid state evenhandlers for any DQAC that we find
		/// in the answer control.
		/// </summary>
		/// <param name="panel"></param>
		private void AddValidStateEventHandlers( Panel panel )
		{
			foreach( Control ctl in panel.Controls )
			{
				AnswerControlBase dqac = ctl as AnswerControlBase;
				if( dqac != null )
				{
					dqac.ValidStateChanged +=
						new EventHandler( Answer_ValidStateChanged );
					dqac.RequestFocus += new EventHandler( Answer_RequestFocus );
				}
			}
		}

		private void Answer_RequestFocus( object sender, EventArgs e )
		{
			if( RequestFocus != null )
			{
				RequestFocus( sender, e );
			}
		}

		/// <summary>
		/// One of the Answer controls has changed state. Update our ErrorProvider.
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void Answer_ValidStateChanged( object sender, EventArgs e )
		{
			// The sender must be an AnswerControlBase. Only answer controls found at
			// SetAnswerControl time are wired to this handler.
			AnswerControlBase dqac = (AnswerControlBase) sender;
			if( !dqac.IsInputValid() )
			{
				errorProvider1.SetError( lblQuestion, dqac.LastError );
			}
			else
			{
				// An empty string clears the error icon from the label.
				errorProvider1.SetError( lblQuestion, "" );
			}
		}

		/// <summary>
		/// Go through and add any event handlers to listen for resize events from
		/// the Resizeable interface. The QIB must resize appropriately.
		/// </summary>
		/// <param name="panel"></param>
		private void AddResizeableEventHandlers( Panel panel )
		{
			foreach( Control ctl in panel.Controls )
			{
				IResizableAnswerControl dqrc = ctl as IResizableAnswerControl;
				if( dqrc != null )
				{
					dqrc.SizeChange +=
						new SizeChangeEventHandler(
						ResizableControl_SizeChanged );
                    dqrc.BeforeSizeChange += new SizeChangeEventHandler(ResizableControl_BeforeSizeChange);
                    dqrc.AfterSizeChange += new SizeChangeEventHandler(ResizableControl_AfterSizeChange);
				}
			}
		}

		/// <summary>
		/// Tell any contained DynamicQSLib controls that they should validate
		/// answers if they have to.. Really only applicable to COT exercises and such.
		/// </summary>
		public void ValidateAnswer()
		{
			foreach( Control ctl in mAnsCtl.Controls )
			{
				AnswerControlBase dqac = ctl as AnswerControlBase;
				if( dqac != null )
				{
					dqac.ValidateAnswer();
				}
			}
		}

		/// <summary>
		/// Iterate over the contained user control and call Save on ANY controls that are
		/// custom answer controls and contain subcontrols that might need to 
		/// be saved independant of the buttonbar calling save on the entire exercise.
		/// </summary>
		public void InvokeSave()
		{
			foreach( Control ctl in mAnsCtl.Controls )
			{
				ICustomAnswerControlEx iace = ctl as ICustomAnswerControlEx;
				if( iace != null )
				{
					iace.InvokeSave();
				}
			}
		}

		public void PickResultItem( DateTime timeStamp )
		{
			foreach( Control ctl in mAnsCtl.Controls )
			{
				ICustomAnswerControlEx iace = ctl as ICustomAnswerControlEx;
				if( iace != null )
				{
					DynamicUIPHostBase dyn = iace as DynamicUIPHostBase;
					if( dyn != null )
					{
						dyn.PickResultItem( timeStamp );
					}
				}
			}
		}
		#endregion

		#region Private Properties
		/// <summary>
		/// Event fired from an answer control, this lets us resize the question and all that
		/// great stuff!
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void ResizableControl_SizeChanged( object sender, SizeChangeEventArgs e )
		{
			// The new height is the largest of the sender's reported height and the current
			// heights of all other answer children. This keeps a shrinking child from cutting off
			// a taller sibling. The sender is skipped because its Height may not yet reflect
			// NewHeight.
			int max = e.NewHeight;
			// we need to really calculate who is larger, with respect to the 'Height' value of all 
			// controls in the answer panel....
			foreach( Control child in mAnsCtl.Controls )
			{
				if( !child.Equals( sender ) )
				{
					max = Math.Max( child.Height, max );
				}
			}
			// The order matters here. The answer panel is sized first, then DoResize sizes this
			// item from it, and only then is the new size raised to listeners, so they read the
			// final Height.
			mAnsCtl.Height = max;
			DoResize();
			this.Invalidate( true );
			fireSizeChange();
		}

		private void fireSizeChange()
		{
			if( SizeChange != null )
			{
				SizeChangeEventArgs args = new SizeChangeEventArgs();
				args.NewHeight = Height;
				args.NewWidth = Width;
				SizeChange( this, args );
			}
		}

		/// <summary>
		/// Called by external clients to  get the panel with the answer controls
		/// in them.
		/// </summary>
		/// <returns></returns>
		public Panel GetAnswerPanel()
		{
			return mAnsCtl;
		}

		/// <summary>
		/// This pretty much always gets fired manually
		/// </summary>
		private void DoResize()
		{
			// The height is whichever is greater: the wrapped question text, or the answer panel
			// plus 2 for the 1px DockPadding on top and bottom. For example, a 14px label beside a
			// 40px answer panel gives 42.
			int nh = 0;
			// The label is measured at its current width, so long question text wraps and grows
			// the row.
			Graphics g = lblQuestion.CreateGraphics();
			int labelH = (int) g.MeasureString( lblQuestion.Text,
				lblQuestion.Font,
				lblQuestion.Width ).Height;
			g.Dispose();
			nh = labelH;
			if( mAnsCtl != null )
			{
                panelAnswers.Height = mAnsCtl.Height;
				// This check uses mAnsCtl.Height + 2, not panelAnswers.Height. The two are equal
				// here only because of the line just above.
				if( nh < mAnsCtl.Height + 2 )
				{
					nh = mAnsCtl.Height + 2;
				}
			}
			Height = nh;
		}

		private void QuestionItem_Resize( object sender, EventArgs e )
		{
			try
			{
				// Exceptions are swallowed because Resize also fires during layout, and an error
				// there would otherwise surface from inside WinForms layout.
				DoResize();
			}
			catch( Exception )
			{
			}
		}

		private void QuestionItem_Paint( object sender, PaintEventArgs e )
		{
		}

		#endregion

		/// <summary>
		/// Return the dqObject underlying this QuestionItem
		/// </summary>
		public DQObject DQObject
		{
			get { return dqObject; }
			set
			{
				dqObject = value;
				// Handlers are added on every set and never removed. Assigning a second DQObject
				// leaves the old object's events forwarded too. A null value throws here.
				dqObject.FieldChanged += new EventHandler( dqObject_FieldChanged );
				dqObject.UIPLaunchEvent +=
					new UIPLaunchEventHandler( dqObject_UIPLaunchEvent );
				dqObject.SchemaDataRequest +=
					new SchemaDataRequestEventHandler( dqObject_SchemaDataRequest );
				Text = dqObject.QuestionText;
				SetLabelFont( dqObject.font );
				// A width of zero or less keeps the designer label width.
				if( dqObject.Width > 0 )
					SetLabelWidth( dqObject.Width );
				Panel panel = dqObject.CreateAnswerControls();
				SetAnswerControl( panel );
			}
		}

		/// <summary>
		/// Return an array of ALL answer values. Some answer controls may not be associated with Dynamic
		/// schema DQAnswers - so make sure they have the right tag() data?
		/// </summary>
		/// <returns></returns>
		public ArrayList GetAnswerValues()
		{
			ArrayList list = new ArrayList();
			// Every child must implement ICustomAnswerControl. Any other control aborts the whole
			// read with an exception.
			for( int i = 0; i < mAnsCtl.Controls.Count; i++ )
			{
				Control ctl = mAnsCtl.Controls[i];
				if( typeof ( ICustomAnswerControl ).IsAssignableFrom( ctl.GetType() ) )
				{
					foreach(object a in ( (ICustomAnswerControl) ctl ).GetAnswers().Values)
					{
						list.Add( a );
					}
				}
				else
				{
					throw new Exception( "Unable to determine answer control type" );
				}
			}
			return list;
		}

		/// <summary>
		/// This method must walk through the ansctrl, getting values, and try and match them to the answers
		/// that are passed in by the SchemaData pre-fill mechanism.
		/// </summary>
		/// <param name="answers"></param>
		public void SetAnswerValues( Answer[] answers )
		{
			// An answer with no matching control by SKSCode is skipped silently.
			foreach( Answer answer in answers )
			{
				DQAnswer dqa = new DQAnswer();
				Control ctl = GetAnswerControl( answer, ref dqa );
				if( ctl != null )
				{
					if( typeof ( ICustomAnswerControl ).IsAssignableFrom( ctl.GetType() ) )
					{
						( (ICustomAnswerControl) ctl ).SetAnswer( answer );
					}
					else
					{
						DynamicSchemaHelper.SetProperty(
							ctl,
							dqa.AnswerProperty,
							answer.Value );
					}
				}
			}
		}

		private Control GetAnswerControl( Answer answer, ref DQAnswer dqa )
		{
			foreach( Control ctl in mAnsCtl.Controls )
			{
				// Every answer child must carry a DQAnswer Tag. A null Tag throws, and a Tag of
				// another type fails the cast.
				DQAnswer d = (DQAnswer) ctl.Tag;
				if( d.SKSCode.Equals( answer.SKSCode ) )
				{
					dqa = d;
					return ctl;
				}
			}
			return null;
		}

		private void dqObject_FieldChanged( object sender, EventArgs e )
		{
			if( FieldChanged != null )
			{
				FieldChanged( sender, e );
			}
		}

		public event UIPLaunchEventHandler UIPLaunchEvent;

		private void dqObject_UIPLaunchEvent( object sender, UIPLaunchRequestEventArgs args )
		{
			if( UIPLaunchEvent != null )
			{
				UIPLaunchEvent( sender, args );
			}
		}

		public event SchemaDataRequestEventHandler SchemaDataRequest;

		private void dqObject_SchemaDataRequest( object sender, SchemaDataRequestEventArgs e )
		{
			if( SchemaDataRequest != null )
			{
				SchemaDataRequest( sender, e );
			}
		}

		/// <summary>
		/// Go through and set the TabOrder for all of the child controls..
		/// </summary>
		public void SetTabOrder( ref int index )
		{
			// With no answer controls the item is removed from tab navigation, and index is not
			// advanced.
			if( mAnsCtl.Controls.Count == 0 )
			{
				mAnsCtl.TabStop = false;
				panelAnswers.TabStop = false;
				TabStop = false;
			}
			else
			{
				// The index is shared across items, so each item claims the next number and its
				// children keep counting from it.
				index++;

				mAnsCtl.TabIndex = index;
				panelAnswers.TabIndex = index;
				TabIndex = index;

				// Children are walked from last to first. Docked controls added later sit earlier
				// in the Controls collection, so this gives visual order.
				for( int i = mAnsCtl.Controls.Count - 1; i >= 0; i-- )
				{
					AnswerControlBase acb = mAnsCtl.Controls[i] as AnswerControlBase;
					if( acb != null )
					{
						acb.SetTabOrder( ref index );
					}
				}
			}
		}

        private void ResizableControl_BeforeSizeChange(object sender, SizeChangeEventArgs e)
        {
            // The item raises itself as sender, not the inner control, so listeners see this item.
            if (BeforeSizeChange != null)
                BeforeSizeChange(this, e);
        }

        private void ResizableControl_AfterSizeChange(object sender, SizeChangeEventArgs e)
        {
            if (AfterSizeChange != null)
                AfterSizeChange(this, e);
        }

		/// <summary>
		/// Indicate whether or not this question item has links.
		/// </summary>
		/// <returns></returns>
		public bool HasLinks()
		{
			foreach(Control ctl in mAnsCtl.Controls)
			{
				DynamicLabel d = ctl as DynamicLabel;
				if(d != null)
					return true;
			}

			return false;
		}

		/// <summary>
		/// Returns the link for the questionItem - used by printing.
		/// </summary>
		/// <returns></returns>
		public string GetLink()
		{
			foreach(Control ctl in mAnsCtl.Controls)
			{
				DynamicLabel d = ctl as DynamicLabel;
				// The first DynamicLabel marked IsLink wins. HasLinks returns true for any
				// DynamicLabel, even one that is not a link.
				if(d != null && d.IsLink)
					return d.LabelText;
			}
			return null;
		}

		/// <summary>
		/// Render QIB as an html string.
		/// </summary>
		/// <param name="sb"></param>
		/// <returns></returns>
		public object AsHtml( System.Text.StringBuilder sb )
        {
            int width = this.Width;

            double scale = 1;

            int questionLabelWidth = (int)Math.Floor((double)lblQuestion.Width * scale);

            string style = "";
            // A bold question with no answer fields is treated as a heading and pushed down 20px
            // in the printout.
            if(lblQuestion.Font.Style == System.Drawing.FontStyle.Bold && (panelAnswers.Controls[0] as System.Windows.Forms.Panel).Controls.Count == 0)
            {
                style += " margin-top: 20px;";
            }

            sb.Append("<div class='dqitemlabel' style='width: " + questionLabelWidth + "px;" + style + "'>");

            if (lblQuestion.Font.Style == System.Drawing.FontStyle.Bold)
                sb.Append("<strong>");
            else
                sb.Append("<i>");

			// The answer controls are walked in reverse of panelAnswers.Controls[0]'s collection
			// order. This is the same order SetTabOrder walks them, so the printed fields follow
			// the tab sequence. Controls[0] is the panel given to SetAnswerControl, so this method
			// needs an answer control to have been set first.
			System.Collections.ArrayList aapAnsCtrl = new System.Collections.ArrayList((panelAnswers.Controls[0] as System.Windows.Forms.Panel).Controls);
			aapAnsCtrl.Reverse();

			sb.Append(lblQuestion.Text);

            if (lblQuestion.Font.Style == System.Drawing.FontStyle.Bold)
                sb.Append("</strong>");
            else
                sb.Append("</i>");

            sb.Append("</div>");

            sb.Append("<div class='dqitemvalue'>");

            // process each control:
            foreach (System.Windows.Forms.Control control in aapAnsCtrl)
            {

                if (typeof(DynamicTextBox).IsAssignableFrom(control.GetType()))
                {
                    DynamicTextBox dtb = control as DynamicTextBox;
                    int textBoxWidth = (int)Math.Floor((double)dtb.ActualWidth * scale);
                    string align = "";

                    if (dtb.TextAlign == HorizontalAlignment.Right)
                        align = "text-align: right;";
                    if (dtb.TextAlign == HorizontalAlignment.Center)
                        align = "text-align: center;";

                    // The printed text is the Value of the first answer the text box reports. The
                    // cast assumes that Value is a string and that at least one answer exists.
                    string text = (string)(new ArrayList(dtb.GetAnswers().Values)[0] as Answer).Value;
                    // Multi-line text keeps its line breaks only through white-space:pre, because
                    // HTML would otherwise collapse them.
                    if(text.Contains(Environment.NewLine))
                        align += " white-space:pre;";

                    sb.Append("<div class='dqitemvaluetextbox' style='width: " + textBoxWidth + "px; " + align + "'>");
                    // The "<NULL>" marker is written out as is for text boxes, while the combo box
                    // branch below leaves it out. Every other value is HTML-encoded.
                    if (text != "<NULL>")
                    {
                        sb.Append(System.Net.WebUtility.HtmlEncode(text));
                    }
                    else
                    {
                        sb.Append(text);
                    }
                    sb.Append("</div>");
                }
                else if (typeof(DynamicComboBox).IsAssignableFrom(control.GetType()))
                {
                    DynamicComboBox dtb = control as DynamicComboBox;
                    int textBoxWidth = (int)Math.Floor((double)dtb.Width * scale);

                    string text = (string)(new ArrayList(dtb.GetAnswers().Values)[0] as Answer).Value;
                    sb.Append("<div class='dqitemvaluetextbox' style='width: " + textBoxWidth + "px; '>");
                    if (text != "<NULL>")
                    {
                        sb.Append(System.Net.WebUtility.HtmlEncode(text));
                    }
                    sb.Append("</div>");
                }
                else if (typeof(DynamicLabel).IsAssignableFrom(control.GetType()))
                {

                    DynamicLabel label = control as DynamicLabel;
                    int labelWidth = (int)Math.Floor((double)label.Width * scale);
                    sb.Append("<div class='dqitemvaluelabel' style='width: " + labelWidth + "px;'>");
                    
                    // The label text is appended without encoding, so any markup in it reaches the
                    // HTML as markup.
                    sb.Append(label.LabelText);
                    sb.Append("</div>");
                }
                else
                {
                    PrintTools.GenerateHtml(control, sb);
                }
            }

            sb.Append("<div style='clear:both;'></div>");
            sb.Append("</div>");

            sb.Append("<div style='clear:both;'></div>");

			return sb;
        }

		public string DivName()
		{
			return "dqitem";
		}
	}
}
