using System;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using PrireRel.CybeTor.Controls.RichText;
using PrireRel.CybeTor.Controls;

namespace PrireRel.CybeTor.Controls
{	
	/// <summary>
	/// Extended version of the rich text box.
	/// Added functionality for notification on text block size
	/// </summary>
	public class RichTextBoxEx : AdvancedRichTextBox
	{

		/// <summary>
		/// These messages go straight to DefWndProc, which bypasses any WndProc override.
		/// </summary>
		public const int EM_GETLINECOUNT = 0xba; 
		private const int EM_LINEINDEX = 0xbb; 
		private const int EM_LINELENGTH = 0xc1; 
 		private Rectangle _sizeRect;

		#region WinAPI structs
		private struct POINTAPI
		{
			public int x;
			public int y;
		}

		#endregion WinAPI structs

		#region Public functions

		public RichTextBoxEx()
		{
			AutoSize = true; 
		}

		/// <summary>
		/// Reading Handle creates the native window if it does not exist yet.
		/// </summary>
		public int LineCount 
		{
			get 
			{
				Message m = Message.Create(Handle, EM_GETLINECOUNT, IntPtr.Zero, IntPtr.Zero);
				DefWndProc(ref m);
				return m.Result.ToInt32();
			}
		}

		/// <summary>
		/// Returns the character index where line Index starts. An Index of -1 means the caret's
		/// line, and a line past the end gives -1.
		/// </summary>
		public int LineIndex(int Index) 
		{
			Message m = Message.Create(Handle, EM_LINEINDEX, new IntPtr(Index), IntPtr.Zero);
			DefWndProc(ref m);
			return m.Result.ToInt32();
		}

		/// <summary>
		/// EM_LINELENGTH takes a character index, not a line number. Pass it the result of
		/// LineIndex.
		/// </summary>
		public int LineLength(int Index) 
		{
			Message m = Message.Create(Handle, EM_LINELENGTH, new IntPtr(Index), IntPtr.Zero);
			DefWndProc(ref m);
			return m.Result.ToInt32();
		}
		#endregion Public functions

		private Rectangle rcClient = Rectangle.Empty;
		protected override void OnContentsResized(ContentsResizedEventArgs e)
		{
			base.OnContentsResized(e);
			// Only a real change of width or height raises events. rcClient starts empty, so the
			// first non-empty rectangle always does. The order is Before, then Height, then
			// SizeChange, then After.
			if (rcClient.Height != e.NewRectangle.Height || rcClient.Width != e.NewRectangle.Width)
			{
				rcClient = e.NewRectangle;
				OnBeforeSizeChange(e.NewRectangle.Height, e.NewRectangle.Width);
				// Only the height follows the content; the width is left as it is.
				Height = e.NewRectangle.Height;
				if (SizeChange != null)
				{
					// SizeRect is updated only while SizeChange has subscribers.
					SizeRect = e.NewRectangle;
					OnSizeChange(e.NewRectangle.Height, e.NewRectangle.Width);
				}
				OnAfterSizeChange(e.NewRectangle.Height, e.NewRectangle.Width);

			}
		}

		#region Interop declarations

		/// <summary>
		/// GetCaretPos yields client coordinates, which are converted to screen coordinates here.
		/// </summary>
		private Point getcursorPos()
		{
			POINTAPI point = new POINTAPI(); 
			GetCaretPos(ref point);
			Point p = new Point(point.x, point.y);
			return PointToScreen(p); 
		
		}
		// Declaration
		[DllImport("user32.dll",CharSet=System.Runtime.InteropServices.CharSet.Auto,SetLastError=true)]
		private static extern bool GetCaretPos(ref POINTAPI lpPoint);
		#endregion
		#region Properties
		public Rectangle SizeRect
		{
			get { return _sizeRect; }
			set { _sizeRect = value; }
		}
		#endregion
		#region events 
		/// <summary>
		/// event raised when the rich text box will be resized by the 
		/// size of the text 
		/// </summary>
		public event SizeChangeEventHandler SizeChange;
		/// <summary>
		/// handler to raise an event 
		/// </summary>
		/// <param name="newHeight"></param>
		/// <param name="newWidth"></param>
		protected void OnSizeChange (int newHeight, int newWidth)
		{
			// Each event computes the caret position on its own, so the three events may report
			// different positions.
			if (SizeChange != null )
			{
				SizeChangeEventArgs args = new SizeChangeEventArgs();
				args.NewHeight = newHeight;
				args.NewWidth  = newWidth;
				args.CursorPos = getcursorPos();
				args.Sender    = this;
				SizeChange(this, args);	
				
			}
		}

		/// <summary>
		/// event raised when the rich text box will be resized by the 
		/// size of the text 
		/// </summary>
		public event SizeChangeEventHandler BeforeSizeChange;
		/// <summary>
		/// handler to raise an event 
		/// </summary>
		/// <param name="newHeight"></param>
		/// <param name="newWidth"></param>
		protected void OnBeforeSizeChange (int newHeight, int newWidth)
		{
			if (BeforeSizeChange != null )
			{
				SizeChangeEventArgs args = new SizeChangeEventArgs();
				args.NewHeight = newHeight;
				args.NewWidth  = newWidth;
				args.CursorPos = getcursorPos();
				args.Sender    = this;
				BeforeSizeChange(this, args);	
				
			}
		}

		/// <summary>
		/// event raised when the rich text box will be resized by the 
		/// size of the text 
		/// </summary>
		public event SizeChangeEventHandler AfterSizeChange;
		/// <summary>
		/// handler to raise an event 
		/// </summary>
		/// <param name="newHeight"></param>
		/// <param name="newWidth"></param>
		protected void OnAfterSizeChange (int newHeight, int newWidth)
		{
			if (AfterSizeChange != null )
			{
				SizeChangeEventArgs args = new SizeChangeEventArgs();
				args.NewHeight = newHeight;
				args.NewWidth  = newWidth;
				args.CursorPos = getcursorPos();
				args.Sender    = this;
				AfterSizeChange(this, args);
			}
		}
		#endregion events 


	}

}
