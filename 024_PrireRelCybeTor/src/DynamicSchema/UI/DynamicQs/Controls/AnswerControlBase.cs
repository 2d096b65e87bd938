/*
 * Provides default behaviour for answer controls. The virtual members GetAnswers, Initialize,
 * SetAnswer, IsInputValid and SetTabOrder return an empty answer table, accept any input and do
 * nothing, so a subclass overrides only what it needs. Subclasses raise DirtyStateChanged,
 * ValidStateChanged and RequestFocus through the protected helpers rather than invoking the events
 * directly. Tab order is numbered through a shared ref counter: SetTabOrder gives the control
 * itself the current index, and SetTabIndex pre-increments it for each child, so consecutive
 * controls receive consecutive indexes.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
	using System;
	using System.Collections;
	using System.ComponentModel;
	using System.Windows.Forms;

	using PrireRel.Controls;

	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;
	using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
	using PrireRel.CybeTor.DynamicSchema.BM;

	public class AnswerControlBase : System.Windows.Forms.UserControl, ICustomAnswerControl
	{
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;
		
		/// <summary>
		/// Only stored and returned by IsDesignMode; nothing else in this class reads it.
		/// </summary>
		private bool _isDesignMode = false;
		/// <summary>
		/// Message a subclass writes during validation; it stays null until something assigns it.
		/// </summary>
		private string _LastError;

		public AnswerControlBase()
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
			this.Name = "AnswerControlBase";

		}
		#endregion


		public virtual Hashtable GetAnswers()
		{
			return new Hashtable();
		}

		public virtual void Initialize(DQAnswer ans)
		{
		}

		public event System.EventHandler DirtyStateChanged;
		public event System.EventHandler ValidStateChanged;
		public event System.EventHandler RequestFocus;

		public virtual void SetAnswer(Answer answer)
		{

		}

		public bool IsDesignMode
		{
			set
			{
				this._isDesignMode = value;
			}
			get
			{
				return this._isDesignMode;
			}
		}

		public virtual bool IsInputValid()
		{
			return true;
		}
		
		public Type PropertyHelperType
		{
			get
			{
				throw new NotImplementedException();
			}
		}
		protected virtual void OnValidStateChange()
		{
			if(ValidStateChanged != null)
				ValidStateChanged(this, new EventArgs());
		}
		protected virtual void OnDirtyStateChange()
		{
			if(DirtyStateChanged != null)
				DirtyStateChanged(this, new EventArgs());
		}

		/// <summary>
		/// The event args carry the control and position that asked for focus. Nothing is allocated
		/// when no handler is attached.
		/// </summary>
		protected void OnRequestFocus(Control ctl, int x, int y)
		{
			if(RequestFocus != null)
			{
				RequestFocusEventArgs a = new RequestFocusEventArgs();
				a.Control = ctl;
				a.X = x;
				a.Y = y;

				RequestFocus(this, a);
			}
		}

		public virtual void SetTabOrder(ref Int32 index)
		{
			this.TabIndex = index;
		}

		/// <summary>
		/// Pre-increments before assigning. If SetTabOrder left index at 3, the first child gets 4
		/// and the next gets 5. A null control leaves the counter untouched.
		/// </summary>
		protected void SetTabIndex(Control ctl, ref Int32 index) 
		{
			if(ctl != null)
				ctl.TabIndex = ++index;
		}

		public string LastError 
		{ 
			get 
			{
				return _LastError;
			} 
			
			set
			{
				_LastError = value;
			}
		
		}

		/// <summary>
		/// Only raises ValidStateChanged and does not call IsInputValid, so listeners must query
		/// validity themselves.
		/// </summary>
		public void ValidateAnswer()
		{
			OnValidStateChange();
		}

	}
}
