using System;
using System.Drawing;
namespace PrireRel.CybeTor.Framework
{
	/// <summary>
	/// A menu command that raises change events for each property, so bound buttons can follow its
	/// state.
	/// </summary>
	public class CommandBase : ICommand
	{
		#region MemVars
		private int _intTabIndex = 0;
		
		private bool _boolEnabledValueChanged = false;
		private bool _boolIsEnabled = true;//Initial: ON
		private bool _boolTabStop = true;
		private bool _boolIsVisible = true;
		private bool _boolCausesValidation = true;
		
		private string _strText = "Command";
		private string _strName = "";
		private string _strTag = "";
		
		private ContentAlignment _caHAlignment = ContentAlignment.MiddleRight;
		private enumCommandState _enumCommandStatus = enumCommandState.Normal;
		#endregion
		#region Contructors
		/// <summary>
		/// Empty constructor
		/// </summary>
		public CommandBase()
		{}

		/// <summary>
		/// Normal constructor
		/// </summary>
		/// <param name="text">The text to be shown on the commandbutton</param>
		public CommandBase(string text)
			: this(text,  enumCommandState.Normal)
		{

		}

		/// <summary>
		/// Constructor with extra status
		/// </summary>
		/// <param name="text">The text to be shown on the commandbutton</param>
		/// <param name="status">The initial state for the commandbutton</param>
		public CommandBase(string text, enumCommandState status)
			: this(text, text, status)
		{}

		/// <summary>
		/// Constructor with extra name parameter
		/// </summary>
		/// <param name="text">The text to be shown on the commandbutton</param>
		/// <param name="name">The name for the commandbutton</param>
		/// <param name="status">The initial state for the commandbutton</param>
		public CommandBase(string text, string name, enumCommandState status)
		{
			this.Text = text;
			this.Name = name;
			this.CommandState = status;
		}
		
		/// <summary>
		/// Constructor with event handler to be added imediately
		/// </summary>
		/// <param name="text">The text to be shown on the commandbutton</param>
		/// <param name="name">The name for the commandbutton</param>
		/// <param name="status">The initial state for the commandbutton</param>
		/// <param name="clickHandler">ClickEventhandler to register!</param>
		public CommandBase(string text, string name, enumCommandState status, EventHandler clickHandler)
			: this (text, name, status)
		{
			this.Click += clickHandler;
		}

		/// <summary>
		/// Overloaded constructor - see constructor above
		/// </summary>
		public CommandBase(string text, string name, EventHandler clickHandler)
			: this(text, name, enumCommandState.Normal, clickHandler)
		{}

		/// <summary>
		/// Overloaded constructor - see constructor above
		/// </summary>
		public CommandBase(string text, EventHandler clickHandler)
			: this(text, text, enumCommandState.Normal, clickHandler)
		{}
		#endregion
		#region Events
		public event EventHandler Click;
		public event EventHandler EnabledChanged;
		public event EventHandler TextChanged;
		public event EventHandler TabIndexChanged;
		public event EventHandler TabStopChanged;
		public event EventHandler CausesValidationChanged;
		public event EventHandler VisibleChanged;
		public event EventHandler StateChanged;
		#endregion
		#region Functions
		public void PerformClick()
		{
			this.OnClick();
		}

		/// <summary>
		/// PlaceHolder for addition functionality.
		/// </summary>
		public virtual void Focus()
		{
		}
		#endregion
				
		#region Properties
		public bool Enabled
		{
			get
			{
				return _boolIsEnabled;
			}

			set
			{
				_boolIsEnabled = value;
				// Records that Enabled was set, so a click handler that sets it is not undone
				// after the click.
				_boolEnabledValueChanged = true;
				this.OnEnabledChanged();
			}
		}

		public bool Visible
		{
			get
			{
				return this._boolIsVisible;
			}

			set
			{
				this._boolIsVisible = value;
				OnVisibleChanged();
			}
		}

		public int TabIndex
		{
			get
			{
				return this._intTabIndex;
			}

			set
			{
				this._intTabIndex = value;
				OnTabIndexChanged();
			}
		}

        public bool TabStop
        {
            get
            {
                return this._boolTabStop;
            }

            set
            {
                this._boolTabStop = value;
                this.OnTabStopChanged();
            }
        }

		public bool CausesValidation
		{
            get
            {
                return this._boolCausesValidation;
            }

			set
			{
                this._boolCausesValidation = value;
                this.OnCausesValidationChanged();
            }
        }

		public string Text
		{
            get
            {
                return this._strText;
            }

			set
			{
                this._strText = value;
                this.OnTextChanged();
            }
		}

        public string Name
		{
            get
            {
                return this._strName;
            }

			set
			{
                this._strName = value;
            }
		}

        public string Tag
		{
            get
            {
                return this._strTag;
            }

			set
			{
				this._strTag = value;
			}
		}

		public ContentAlignment MenuButtonHAlignment
		{
			get
			{
                return _caHAlignment;
            }
			set
			{
				_caHAlignment = value;
			}
		}

		public enumCommandState CommandState
		{
			get
			{
                return _enumCommandStatus;
            }
			set
			{
				_enumCommandStatus = value;
				OnStateChanged();
			}
		}
		#endregion
		#region Virtual functions
		/// <summary>
		/// Disables the command during the click to stop repeated clicks, then enables it again
		/// unless a handler set Enabled itself.
		/// </summary>
		protected virtual void OnClick()
		{
			if (this.Click != null)
			{
				// Disable the command button for the time performing the function.
				this.Enabled = false;
				// Cleared after the disable above, so only changes made by handlers are seen.
				this._boolEnabledValueChanged = false;

				try
				{
					this.Click(this, new System.EventArgs());
				}
				finally
				{
					// value was not changed in the Enabled property so the relaese 
					// if done now.
					if (_boolEnabledValueChanged == false)
					{
						 this.Enabled = true;
					}
				}
			}
		}

		protected virtual void OnEnabledChanged()
		{
			if (this.EnabledChanged != null)
			{
				this.EnabledChanged(this, new System.EventArgs());
			}
		}

		protected virtual void OnTabIndexChanged()
		{
			if (this.TabIndexChanged != null)
			{
				this.TabIndexChanged(this, new System.EventArgs());
			}
		}

        protected virtual void OnTabStopChanged()
        {
            if (this.TabStopChanged != null)
            {
                this.TabStopChanged(this, new System.EventArgs());
            }
        }

		protected virtual void OnTextChanged()
		{
			if (this.TextChanged != null)
			{
				this.TextChanged(this, new System.EventArgs());
			}
		}

		protected virtual void OnCausesValidationChanged()
		{
			if (this.CausesValidationChanged != null)
			{
				this.CausesValidationChanged(this, new System.EventArgs());
			}
		}

		protected virtual void OnVisibleChanged()
		{
			if (this.VisibleChanged != null)
			{
				this.VisibleChanged(this, new System.EventArgs());
			}
		}


		protected virtual void OnStateChanged()
		{
			if (this.StateChanged != null)
			{
				StateChanged(this, new System.EventArgs());
			}
		}
		#endregion
	}
}
