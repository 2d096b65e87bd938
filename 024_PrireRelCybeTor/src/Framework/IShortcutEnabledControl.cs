/*
 * HandleKeyboardShortcut takes a Windows Forms KeyEventArgs and returns a bool result.
 */
using System.Windows.Forms;

namespace PrireRel.CybeTor.Framework
{
	public interface IShortcutEnabledControl
	{
		bool HandleKeyboardShortcut(KeyEventArgs keyEventArgs);
	}
}
