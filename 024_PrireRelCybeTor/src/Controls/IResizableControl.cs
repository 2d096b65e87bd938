/*
 * Declares SizeChange, BeforeSizeChange and AfterSizeChange events, all typed as this namespace's
 * SizeChangeEventHandler.
 */
namespace PrireRel.CybeTor.Controls
{
	public interface IResizableControl
	{
		event SizeChangeEventHandler SizeChange;
		event SizeChangeEventHandler BeforeSizeChange;
		event SizeChangeEventHandler AfterSizeChange;
	}
}
