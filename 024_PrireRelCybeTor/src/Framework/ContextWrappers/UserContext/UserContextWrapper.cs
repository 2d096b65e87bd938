using System.Reflection;

using log4net;

using PrireRel.CybeTor.Framework.ContextWrappers.BlankContext;

namespace PrireRel.CybeTor.Framework.ContextWrappers.UserContext
{
    /// <summary>
    /// Wrapper for UIPs in the user context: the MainFrame of the blank context with the UIP's
    /// commands in the left menu (create, save, print, delete, cancel and appointment at the top,
    /// the dynamic commands at the bottom).
    /// </summary>
    public class UserContextWrapper : BlankContextWrapper
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        private IUserContextUIP _iUCnt;

        public UserContextWrapper()
        {
            _enmMyContext = enumUIPContext.User;
        }

        public override void WrapUIP(IUIProcess uip)
        {
            base.WrapUIP(uip);

            _iUCnt = uip as IUserContextUIP;

            if (_iUCnt == null)
            {
                log.Fatal("Client UIP does not implement the interface expected by the wrapper.");
                log.Fatal("UserContextWrapper expects client UIPs to implement: IUserContextUIP");
                log.Fatal("But client UIP " + uip.GetType().ToString() + " did not implement it.");

                throw new ExpectedWrapperInterfaceNotImplementedException(
                    "Interface expected was not implemented by the client UIP [" +
                    uip.FunctionID + ":" + uip.FunctionName + "].");
            }

            form.AddTopMenuItem(_iUCnt.MenuItemCreate);
            form.AddTopMenuItem(_iUCnt.MenuItemSave);
            form.AddTopMenuItem(_iUCnt.MenuItemPrint);
            form.AddTopMenuItem(_iUCnt.MenuItemDelete);
            form.AddTopMenuItem(_iUCnt.MenuItemCancel);
            form.AddTopMenuItem(_iUCnt.MenuItemCreateAppointment);
            form.AddDynamicMenuItems(_iUCnt.DynamicMenu);

            MenuItemEscapeKey = uip.MenuItemEscapeKey;
            MenuItemEnterKey = uip.MenuItemEnterKey;
        }
    }
}
