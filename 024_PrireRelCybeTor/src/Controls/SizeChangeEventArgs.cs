/*
 * Carries the new height and width, the caret's screen position and the raising control for
 * RichTextBoxEx's size events. CursorPos stays Point.Empty until the sender sets it.
 */
using System;
using System.Drawing;
using System.Windows.Forms; 

namespace PrireRel.CybeTor.Controls
{
	public class SizeChangeEventArgs : EventArgs
	{
		private int _newHeight;
		private int _newWidth;
		private object _sender;
		private Point _cursorPos;

		public SizeChangeEventArgs()
		{
			_cursorPos = Point.Empty;
		}

		public int NewHeight
		{
			get { return _newHeight; }
			set { _newHeight = value; }
		}

		public int NewWidth 
		{
			get { return _newWidth; }
			set { _newWidth = value; }
		}

		public Point CursorPos 
		{
			get { return _cursorPos; }
			set { _cursorPos = value; } 
		}
		public object Sender
		{
			get { return _sender; }
			set { _sender = value; }
		}
	}
}
