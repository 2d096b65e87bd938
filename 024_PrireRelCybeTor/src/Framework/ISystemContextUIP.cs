namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// What the system context wrapper reads from the UIP it wraps: the three buttons, the dynamic
    /// buttons and whether the button panel shows.
    /// </summary>
    public interface ISystemContextUIP
    {
        ICommand MenuItemOK { get; }
        ICommand MenuItemCancel { get; }
        ICommand MenuItemApply { get; }
        ICommand[] DynamicMenu { get; }
        bool ShowButtonsPanel { get; }
    }
}
