namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
	/// <summary>
	/// The same three-phase resize events, using this namespace's own delegate type.
	/// </summary>
	public interface IResizableAnswerControl
	{
		event SizeChangeEventHandler SizeChange;
		event SizeChangeEventHandler BeforeSizeChange;
		event SizeChangeEventHandler AfterSizeChange;
	}
}
