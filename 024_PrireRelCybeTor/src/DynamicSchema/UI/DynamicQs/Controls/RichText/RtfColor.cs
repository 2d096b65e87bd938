/*
 * Holds the same sixteen color names and values, 0 to 15, as the RtfColor in Controls.RichText,
 * but is a distinct internal type.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.RichText
{
	internal enum RtfColor
	{
		Black = 0,
		Maroon = 1,
		Green = 2,
		Olive = 3,
		Navy = 4,
		Purple = 5,
		Teal = 6,
		Gray = 7,
		Silver = 8,
		Red = 9,
		Lime = 10,
		Yellow = 11,
		Blue = 12,
		Fuchsia = 13,
		Aqua = 14,
		White = 15,
	}
}
