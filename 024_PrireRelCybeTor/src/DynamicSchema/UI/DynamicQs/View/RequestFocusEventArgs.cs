using System;

using System.Windows.Forms;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View
{
	/// <summary>
	/// Event arguments for raising focus request on the parent UIP
	/// </summary>
	public class RequestFocusEventArgs : System.EventArgs
	{
		/// <summary>
		/// Names the control that should get focus. X and Y give its position for the parent.
		/// </summary>
		private System.Windows.Forms.Control _control;
		public int X; //the x coordinate of the control
		public int Y; //the y coordinate of the control


		public Control Control 
		{
			get
			{
				return _control;
			}
			set
			{
				_control = value;
			}
		}
	}
}
