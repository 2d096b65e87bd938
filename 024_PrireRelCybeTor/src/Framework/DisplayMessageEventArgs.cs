using System;
using System.Windows.Forms;
namespace PrireRel.CybeTor.Framework
{
	/// <summary>
	///	Class for storing and transfering DisplayMessageEvents EventArgs
	/// </summary>
	public class DisplayMessageEventArgs : System.EventArgs
	{
            #region MemberVars
        private string _strResource;
            
        private System.Windows.Forms.DialogResult _dlgRslt;
		private MessageBoxButtons _buttons;
		private MessageBoxIcon _icon;
		#endregion
        #region Contructors
	
		/// <summary>
        /// Contructor with message parameters
		/// </summary>
		public DisplayMessageEventArgs()
			: this("")
		{}

		/// <summary>
		/// Contructor with id parameters
		/// </summary>
		/// <param name="id">The Resource Id of the message to be displayed</param>
		public DisplayMessageEventArgs(string id)
			: this(id, MessageBoxButtons.OK)
		{}

		/// <summary>
		/// Contructor with id and button parameters
		/// </summary>
		/// <param name="id">The Resource Id of the message to be displayed</param>
		/// <param name="buttons">The MessageBoxButtons that should be available</param>
		public DisplayMessageEventArgs(string id, MessageBoxButtons buttons)
			: this(id, buttons, MessageBoxIcon.None)
		{}

		/// <summary>
		/// Contructor with all the am eventargs.
		/// </summary>
		/// <param name="id">The Resource Id of the message to be displayed</param>
		/// <param name="buttons">The MessageBoxButtons that should be available</param>
		/// <param name="icon">The icon that should appear in the message box.</param>
		public DisplayMessageEventArgs(string id, MessageBoxButtons buttons, MessageBoxIcon icon)
		{
			this.ResourceId = id;
			this.MessageBoxButtons = buttons;
			this.MessageBoxIcon = icon;
		}
		#endregion
		#region Properties
		public string ResourceId
		{
			get
			{
				return this._strResource;
            }
			set
			{
				_strResource = value;
            }
		}

		/// <summary>
		/// Set by the receiver after the message is shown.
		/// </summary>
		public System.Windows.Forms.DialogResult DialogResult
		{
			get
			{
				return this._dlgRslt;
			}
			set
			{
				this._dlgRslt = value;
			}
		}

		public MessageBoxButtons MessageBoxButtons
		{
			get
			{
				return this._buttons;
			}
			set
			{
				this._buttons = value;
			}
		}

		public MessageBoxIcon MessageBoxIcon
		{
			get
			{
                return this._icon;
			}
			set
			{
				this._icon = value;
			}
		}
		#endregion
	}
}
