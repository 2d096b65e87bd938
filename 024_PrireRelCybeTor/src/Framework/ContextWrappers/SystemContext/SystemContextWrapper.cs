using System;
using System.Windows.Forms;
using log4net;

namespace PrireRel.CybeTor.Framework.ContextWrappers.SystemContext
{
	public class SystemContextWrapper: ContextWrapperBase
	{
		private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		private SystemContextWrapperUI _frmWrapper;
		private ISystemContextUIP _iSCnt;

		/// <summary>
		/// Constructor
		/// </summary>
		public SystemContextWrapper()
		{
			// This cast relies on WrapperWindow being built by CreateContextWrapperWindow, which
			// returns a SystemContextWrapperUI.
			_frmWrapper = (SystemContextWrapperUI) this.WrapperWindow;
			this.ModalLevel = enumWindowModal.None;
			this._frmWrapper.KeyDown += new KeyEventHandler(frmWrapper_KeyDown);
		}

		#region Properties
		/// <summary>
		/// Property that marks this class as a Context Wrapper for a Root Level UIP
		/// </summary>
		public override bool IsRootLevelWrapper
		{
			get 
			{
				return true;
			}
		}
		#endregion
		
		#region Methods
		protected override ContextWrapperWindowBase CreateContextWrapperWindow()
		{
			return new SystemContextWrapperUI();
		}

		/// <summary>
		/// This method wraps the UIP it's given. Interface expected is ISystemContextUIP.
		/// </summary>
		public override void WrapUIP(IUIProcess uip)
		{
			base.WrapUIP(uip);
			_iSCnt= uip as ISystemContextUIP;
			
			// A UIP that lacks ISystemContextUIP is logged and rejected with an exception, so no
			// part of the window is set up for it.
			if (_iSCnt == null)
			{
				log.Fatal("Client UIP does not implement the interface expected by the wrapper.");
				log.Fatal("SystemContextWrapper expects client UIPs to implement: IToolContextUIP");
				log.Fatal("But client UIP " + uip.GetType().ToString() + " did not implement it.");
				throw new ExpectedWrapperInterfaceNotImplementedException("Interface expected was not implemented by the client UIP [" +uip.FunctionID + ":" + uip.FunctionName + "].");
			}
			else
			{
				//Set the different buttons.
				_frmWrapper.MenuItemAccept = this._iSCnt.MenuItemOK;
				// The UIP's cancel command is wired to the wrapper's close item.
				_frmWrapper.MenuItemClose = this._iSCnt.MenuItemCancel;
				_frmWrapper.MenuItemApply = this._iSCnt.MenuItemApply;

				this.MenuItemEscapeKey = uip.MenuItemEscapeKey;
				this.MenuItemEnterKey = uip.MenuItemEnterKey;

				ICommand[] commands = this._iSCnt.DynamicMenu;
				// Commands are added last to first, so the wrapper receives the dynamic menu in
				// reverse order.
				for(int i=commands.Length-1;i>=0;i--)
				{
					_frmWrapper.AddDynamicMenuButton(commands[i]);
				}

				//Set whatever the button panel is visible or not.
				_frmWrapper.ShowButtonsPanel = this._iSCnt.ShowButtonsPanel;

				_frmWrapper.displayButtons();

				//Set the size of the wrapper
				_frmWrapper.SetFormSize(uip.MainControl.Size, uip.MainControl.Size, uip.MainControl.Size);

				//Put the user interface into the window
				_frmWrapper.displayInViewport(uip.MainControl);
			}
			
		}
		#endregion

		#region EventHandling
		/// <summary>
		/// Key down event handling for the "Enter key" and the "Escape key".
		/// </summary>
		/// <param name="sender">Object whom initiated the event.</param>
		/// <param name="e">A KeyEventArgs</param>
		private void frmWrapper_KeyDown(object sender, KeyEventArgs e)
		{
			switch(e.KeyCode)
			{
				case Keys.Return:
					// The key is only marked handled when a command is mapped to it, so an
					// unmapped Enter or Escape still goes through normal processing.
					if (this.MenuItemEnterKey != null)
					{
						MenuItemEnterKey.PerformClick();
						e.Handled = true;
					}
					break;
				case Keys.Escape:
					if (this.MenuItemEscapeKey != null)
					{
						MenuItemEscapeKey.PerformClick();
						e.Handled = true;
					}
					break;
			}
		}
		#endregion
	}
}
