/*
 * Subclasses MenuItem without adding members, so it behaves exactly like a MenuItem.
 */
namespace System.Windows.Forms
{
	public class TaggedMenuItem : System.Windows.Forms.MenuItem
	{
		public TaggedMenuItem()
		{
		}

	}
}
