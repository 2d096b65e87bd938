/*
 * Takes the window that the base constructor created through the override below as a
 * ToolContextWrapperUI, makes it owner-modal and lets it see keys first. WrapUIP requires an
 * IToolContextUIP and fills the window with that UIP's buttons, size and main control. The key
 * handler turns Enter and Escape into clicks on the UIP's key commands.
 */
using System;
using System.Windows.Forms;
using log4net;

namespace PrireRel.CybeTor.Framework.ContextWrappers.ToolContext
{
    /// <summary>
    /// Wrapper for tool UIPs (dialogs launched from another window): a ToolContextWrapperUI with
    /// the UIP's OK, cancel, apply and dynamic buttons. Enter and Escape run the UIP's key commands.
    /// </summary>
    public class ToolContextWrapper : ContextWrapperBase
    {
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        private ToolContextWrapperUI _frmWrapper;
        private IToolContextUIP _iTCnt;

        public ToolContextWrapper()
        {
            // The cast holds because the base constructor has already stored the
            // ToolContextWrapperUI returned by CreateContextWrapperWindow.
            _frmWrapper = (ToolContextWrapperUI)this.WrapperWindow;
            this.ModalLevel = enumWindowModal.Owner;
            // KeyPreview lets the form's KeyDown see Enter and Escape before the focused control
            // does.
            this._frmWrapper.KeyPreview = true;
            this._frmWrapper.KeyDown += new KeyEventHandler(frmWrapper_KeyDown);
        }

        protected override ContextWrapperWindowBase CreateContextWrapperWindow()
        {
            return new ToolContextWrapperUI();
        }

        public override void WrapUIP(IUIProcess uip)
        {
            // The base runs first, so the UIP is already wrapped, with its keys and message
            // handler set, when the interface check below throws.
            base.WrapUIP(uip);
            _iTCnt = uip as IToolContextUIP;

            if (_iTCnt == null)
            {
                log.Fatal("Client UIP does not implement the interface expected by the wrapper.");
                log.Fatal("ToolContextWrapper expects client UIPs to implement: IToolContextUIP");
                log.Fatal("But client UIP " + uip.GetType().ToString() + " did not implement it.");
                throw new ExpectedWrapperInterfaceNotImplementedException("Interface expected was not implemented by the client UIP [" + uip.FunctionID + ":" + uip.FunctionName + "].");
            }

            _frmWrapper.WindowTitle = uip.FunctionName;
            _frmWrapper.MenuItemAccept = _iTCnt.MenuItemOK;
            _frmWrapper.MenuItemCancel = _iTCnt.MenuItemCancel;
            _frmWrapper.MenuItemApply = _iTCnt.MenuItemApply;

            ICommand[] commands = _iTCnt.DynamicMenu;
            for (int i = commands.Length - 1; i >= 0; i--)
            {
                _frmWrapper.AddDynamicMenuButton(commands[i]);
            }

            _frmWrapper.ShowButtonsPanel = _iTCnt.ShowButtonsPanel;
            _frmWrapper.DisplayButtons();
            _frmWrapper.SetFormSize(uip.MainControl.Size, uip.MinimumSize, uip.MaximumSize);
            _frmWrapper.DisplayInViewPort(uip.MainControl);
        }

        private void frmWrapper_KeyDown(object sender, KeyEventArgs e)
        {
            switch (e.KeyCode)
            {
                case Keys.Return:
                    if (this.MenuItemEnterKey != null)
                    {
                        MenuItemEnterKey.PerformClick();
                        // Handled is set only when a command exists, so a key without one still
                        // reaches the focused control.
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
    }
}
