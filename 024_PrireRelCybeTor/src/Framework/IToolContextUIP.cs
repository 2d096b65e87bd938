/*
 * Tool context with OK, Cancel and Apply commands, a DynamicMenu array and a ShowButtonsPanel
 * flag.
 */
namespace PrireRel.CybeTor.Framework
{
	public interface IToolContextUIP
	{
		ICommand MenuItemOK
		{
			get;
		}

		ICommand MenuItemCancel
		{
			get;
		}

		ICommand MenuItemApply
		{
			get;
		}

		ICommand[] DynamicMenu
		{
			get;
		}

		bool ShowButtonsPanel
		{
			get;
		}
	}
}
