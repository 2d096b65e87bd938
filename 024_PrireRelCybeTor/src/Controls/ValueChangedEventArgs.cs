using System;

namespace PrireRel.CybeTor.Controls
{
	/// <summary>
	/// Arguments of ValueChangedEventHandler, raised when an input control's value changes.
	/// </summary>
	public class ValueChangedEventArgs : EventArgs
	{
	}
}
