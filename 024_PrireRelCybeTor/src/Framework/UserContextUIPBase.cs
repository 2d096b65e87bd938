using System;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Framework
{
	/// <summary>
	/// Base for screens in the user context; holds the fixed menu commands, the dynamic menu and
	/// the appointment command.
	/// </summary>
	public class UserContextUIPBase : DentistContextUIPBase , IUserContextUIP
	{
		#region MemberVars
		private CommandBase _cmdSave;
		private CommandBase _cmdCancel;
		private CommandBase _cmdCreate;
		private CommandBase _cmdDelete;
		private CommandBase _cmdPrint;
		private CommandBase _cmdCreateAppoinment;

		private System.Collections.ArrayList _emiarrDynamic;
		#endregion

		#region Constructor
		public UserContextUIPBase()
		{
			//Assign quick info item
			_cmdCreateAppoinment = new CommandBase("Opret afta&le");

			//Fixed Menu items
			
			this._cmdCancel = new CommandBase("Annuller");
			this._cmdSave = new CommandBase("&Gem");
			this._cmdCreate = new CommandBase("&Opret");
			this._cmdDelete = new CommandBase("Slet");
			this._cmdPrint = new CommandBase("&Udskriv");

			//Create repository for menu items
			this._emiarrDynamic = new System.Collections.ArrayList();

			setWrappingContext(enumUIPContext.User);
		}
		#endregion
		#region Properties
		public ICommand MenuItemSave
		{
			get
			{
				return _cmdSave;
			}
		}

		public ICommand MenuItemCancel
		{
			get
			{
				return _cmdCancel;
			}
		}

		public ICommand MenuItemCreateAppointment
		{
			get
			{
				return _cmdCreateAppoinment;
			}
		}		

		public ICommand MenuItemPrint
		{
			get
			{
				return this._cmdPrint;
			}
		}

		public ICommand MenuItemCreate
		{
			get
			{
				return this._cmdCreate;
			}
		}

		public ICommand MenuItemDelete
		{
			get
			{
				return this._cmdDelete;
			}
		}

		public ICommand[] DynamicMenu
		{
			get
			{
				// A new array is built on every read, so changes to it do not affect the menu
				// list.
				return (ICommand[])this._emiarrDynamic.ToArray(typeof(ICommand));
			}
		}
		#endregion

		#region Menu functions
		/// <summary>
		/// Desciption for adding a dynamic menuitem
		/// </summary>
		/// <param name="cmd">The menuitem to set the handler for</param>
		protected void AddDynamicMenuItem(ICommand cmd)
		{
			_emiarrDynamic.Add(cmd);
		}

		/// <summary>
		/// Desciption for removing a dynamic menuitem
		/// </summary>
		/// <param name="cmd">The menuitem to remove the handler function for</param>
		protected void RemoveDynamicMenuItem(ICommand cmd)
		{
			_emiarrDynamic.Remove(cmd);
		}

		/// <summary>
		/// Displatcher for any dynamic menuitem
		/// </summary>
		public virtual void DynamicEventHandler(object sender, System.EventArgs e)
		{
			; //Default implementation - Disabled
		}
		#endregion

		#region Unmanged Functions
		public override void startFunction()
		{
			// Both start methods attach the appointment handler, so starting a screen twice adds a
			// second handler.
			AttachLHSMenuEventHandlers();
		}///End: startFunction(..)

		/// <param name="args">FunctionArguments object containing functions</param>
		public override void startFunction(FunctionArguments args)
		{
			AttachLHSMenuEventHandlers();
		}///End: startFunction(..)

		protected virtual void AttachLHSMenuEventHandlers()
		{
			MenuItemCreateAppointment.Click+= new EventHandler(MenuItemCreateAppointment_Click);
		}

		private void MenuItemCreateAppointment_Click(object sender, EventArgs e)
		{
			OnCreateAppointment();
		}

		/// <summary>
		/// Without a patient, the appointment screen is started with empty arguments; the patient
		/// screens override this.
		/// </summary>
		protected virtual void OnCreateAppointment()
		{
			FunctionArguments args = new FunctionArguments();
			LaunchFunctionEventAgrs l = new LaunchFunctionEventAgrs("M212", args);
			base.OnFunctionLaunchRequest(this, l);
		}
		#endregion

		public override System.Drawing.Size MinimumSize
		{
			get
			{
				// Minimum width is 1026 by 768.
				return new System.Drawing.Size((1024 + 1+ 1), 768);
			}
		}
	}
}
