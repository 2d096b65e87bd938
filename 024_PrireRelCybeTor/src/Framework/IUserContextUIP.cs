using System;

using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// Base interface for all current and furure user context UIP
    /// This UIP is the right place to extend framework with future Print, Create and Save methods
    /// </summary>
    public interface IUserContextUIP : IBlankContextUIP
    {
        /// <summary>
        /// Menu commands a user-context UIP exposes to the shell; they are get-only here.
        /// </summary>
        ICommand MenuItemSave { get; }
        ICommand MenuItemCancel { get; }
        ICommand MenuItemCreateAppointment { get;  }
        ICommand MenuItemPrint { get; }
        ICommand MenuItemCreate { get; }
        ICommand MenuItemDelete { get; }
        /// <summary>
        /// Commands built at run time; DynamicEventHandler receives their clicks.
        /// </summary>
        ICommand[] DynamicMenu { get; }
        void DynamicEventHandler(object sender, EventArgs e);
    }
}
