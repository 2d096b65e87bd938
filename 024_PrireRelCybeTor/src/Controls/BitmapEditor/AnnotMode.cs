/*
 * Lists seven annotation modes, numbered 0 to 6, where NONE is zero and so the default.
 */
namespace PrireRel.CybeTor.Controls.BitmapEditor
{
	public enum AnnotMode
	{
		NONE = 0,
		FREEHAND = 1,
		CIRCLE = 2,
		TEXT = 3,
		ICON = 4,
		LINE = 5,
		CONNECTOR = 6,
	}
}
