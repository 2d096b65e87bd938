using PrireRel.CybeTor.Controls;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
	/// <summary>
	/// The same three-phase resize events, using the delegate type of PrireRel.CybeTor.Controls.
	/// </summary>
	public interface IResizableAnswerControl
	{
		event SizeChangeEventHandler SizeChange;
		event SizeChangeEventHandler BeforeSizeChange;
		event SizeChangeEventHandler AfterSizeChange;
	}
}
