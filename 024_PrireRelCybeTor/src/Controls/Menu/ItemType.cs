/*
 * Numbers four menu item types from 1, so zero, the enum default, names no member.
 */
namespace PrireRel.CybeTor.Controls.Menu
{
	public enum ItemType
	{
		TopMenu = 1,
		MidMenu = 2,
		BottomMenu = 3,
		FourthMenuType = 4,
	}
}
