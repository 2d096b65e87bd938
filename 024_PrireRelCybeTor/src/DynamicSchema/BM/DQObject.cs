/*
 * Holds one questionnaire question: its text, code, sort position, width, group id, font and an
 * ordered list of DQAnswer entries. CreateAnswerControls turns the answers into a panel of
 * controls and subscribes to each one. The controls' dirty-state, UIP launch and schema data
 * requests then resurface as this object's FieldChanged, UIPLaunchEvent and SchemaDataRequest
 * events. ToXML writes the question and its answers as a question element, and Copy builds a new
 * object from the copied fields and copied answers.
 */
using System;
using System.Windows.Forms;
using System.Collections;
using System.Drawing;
using DEBUG = System.Diagnostics.Debug;

using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;

namespace PrireRel.CybeTor.DynamicSchema.BM
{
	/// <summary>
	/// This object contains a representation of a question, and a list of answers.
	/// </summary>
	/// 
	public class DQObject : XMLConvertibleObject
	{
		internal string QuestionText;
		internal object AnswerValue;
		public string SKSCode;
		internal int Width;
		internal string groupid;
		internal Font font;
		internal ArrayList AnswerControlCollection;

		/// <summary>
		/// If activated, this DQ object will be the callee in the questionnaire designer
		/// and its methods and events will deactivate.
		/// </summary>
		bool _isDesignMode;
	
		public DQObject()
		{
			IsDesignMode = false;
			AnswerValue = null;
			QuestionText = "";
			SKSCode = "";
			SortOrder = 0;
			Width = 0;
			groupid = "";
			// The constructor's default font is bold, while SetFont falls back to regular when it
			// is given no string.
			font = new Font("Verdana",8F,FontStyle.Bold, GraphicsUnit.Point, ((System.Byte)(0)));
			AnswerControlCollection = new ArrayList();
		}

		public bool IsDesignMode
		{
			get { return _isDesignMode; }
			set { _isDesignMode = value; }
		}

		internal Panel CreateAnswerControls()
		{
			Panel pan = new Panel();
			int maxHeight = 0;
			int maxWidth = 0;	// Initial width
			
			// Walking the answers from last to first while docking each one to the left puts them
			// on screen in list order.
			for(int idx = AnswerControlCollection.Count - 1 ; idx >= 0 ; idx--)
			{
				Control ctl = ((DQAnswer)AnswerControlCollection[idx]).CreateAnswerControl(this.IsDesignMode);
				AddFieldChangeListener(ctl);
				AddUIPLaunchListener(ctl);
				pan.Controls.Add(ctl);
				maxHeight = Math.Max(ctl.Height, maxHeight);
				// The width adds one pixel after each control: answers 60 and 80 wide give a panel
				// 142 wide, and the height is that of the taller one.
				maxWidth += ctl.Width+1; // One pixel in between, just to enhance graphics

				ctl.Dock = DockStyle.Left;

			}

			// With no answers the panel still gets a height of 20, while its width stays 0.
			if(AnswerControlCollection.Count == 0)
			{
				maxHeight = 20;
			}


			pan.Height = maxHeight;
			pan.Width = maxWidth;
			return pan;
		}

		/// <summary>
		/// Every answer control must implement ICustomAnswerControl, or this cast throws.
		/// </summary>
		internal void AddFieldChangeListener (Control ctl)
		{
			((ICustomAnswerControl)ctl).DirtyStateChanged += new EventHandler(FieldChangeListener);
		}

		internal void AddUIPLaunchListener (Control ctl)
		{
			if(typeof(ICustomAnswerControlEx).IsAssignableFrom(ctl.GetType()))
			{
				ICustomAnswerControlEx custContrEx = (ICustomAnswerControlEx)ctl;
				custContrEx.UIPLaunchRequest+= new UIPLaunchEventHandler(ic_UIPLaunchRequest);
				custContrEx.SchemaDataRequest+=new SchemaDataRequestEventHandler(ic_SchemaDataRequest);
				// LaunchUIPs runs only after both handlers are attached, so any request it raises
				// already reaches this object's events.
				custContrEx.LaunchUIPs();
			}
		}

		void FieldChangeListener(object sender, EventArgs e)
		{
			if(this.FieldChanged != null)
			{
				FieldChanged(sender, e);
			}
		}
		
		public event EventHandler FieldChanged;

		public DQAnswer AddAnswer()
		{
			DQAnswer ans = new DQAnswer();
			AnswerControlCollection.Add(ans);

			return ans;
		}

		public QuestionItem CreateQuestionItem()
		{
			QuestionItem qi = new QuestionItem();
			qi.DQObject = this;
			return qi;
		}

		public void SetFont(object ofont)
		{
			// A null or non-string value gives regular Verdana 8. A string gives bold only if it
			// contains the lowercase text "bold", which is what ToXML writes.
			if(ofont == null || !(ofont is string))
			{
				font = new Font("Verdana",8F,FontStyle.Regular, GraphicsUnit.Point, ((System.Byte)(0)));
				return;
			}
			string sfont = (string)ofont;

			FontStyle style = FontStyle.Regular;

			if(sfont.IndexOf("bold") > -1)
			{
				style = FontStyle.Bold;
			}

			font = new Font("Verdana", 8f, style, GraphicsUnit.Point, ((System.Byte)(0)));
		}
		public override string ToString()
		{
			return QuestionText;
		}
		public override string ToXML ()
		{
			string xml = "";
			string baseXML = "<text>{0}</text><SKSCode>{1}</SKSCode><SortOrder>{2}</SortOrder><width>{3}</width><font>{4}</font><groupid>{5}</groupid>\r\n";
			string stxtFont = "";
			// Only boldness is stored: the font element is "bold" or empty, and the size and
			// family are not written.
			if(font.Bold)
				stxtFont = "bold";
			// Only QuestionText passes through Encode; SKSCode and groupid are inserted as they
			// stand.
			xml = string.Format(baseXML, this.Encode( this.QuestionText), SKSCode, SortOrder, Width, stxtFont, groupid);
			string xmlAnswers = "";
			foreach(DQAnswer ans in AnswerControlCollection)
			{
				xmlAnswers += ans.ToXML() + "\r\n";
			}
			return "<question>" + xml + xmlAnswers + "</question>";
		}

		/// <summary>
		/// Raised whenever one of the sub-controls wish to launch a UIP.
		/// </summary>
		public event UIPLaunchEventHandler UIPLaunchEvent;

		private void ic_UIPLaunchRequest(object sender, UIPLaunchRequestEventArgs args)
		{
			if(this.UIPLaunchEvent!=null)
			{
				UIPLaunchEvent(sender, args);
			}
		}


		/// <summary>
		/// Event subscribers are not carried over, so the copy starts with none.
		/// </summary>
		public static DQObject Copy(DQObject what)
		{
			DQObject newObj = new DQObject();
			newObj.QuestionText = String.Copy(what.QuestionText);
			newObj.groupid = String.Copy(what.groupid);
			newObj.SKSCode = String.Copy(what.SKSCode);
			newObj.SortOrder = what.SortOrder;
			newObj.Width = what.Width;
			// The Font instance is shared with the source rather than duplicated, unlike the
			// strings.
			newObj.font = what.font;
			newObj.IsDesignMode = what.IsDesignMode;


			foreach(DQAnswer ans in what.AnswerControlCollection)
			{
				newObj.AnswerControlCollection.Add(DQAnswer.Copy(ans));
			}
			return newObj;
		}
		public event SchemaDataRequestEventHandler SchemaDataRequest;
		private void ic_SchemaDataRequest(object sender, SchemaDataRequestEventArgs e)
		{
			if(SchemaDataRequest!=null)
				SchemaDataRequest(sender, e);

		}
	}
}
