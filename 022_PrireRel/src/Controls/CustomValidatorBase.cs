using System;
using System.Windows.Forms;

namespace PrireRel.Controls
{
	/// <summary>
	/// This is base class for customvalidators
	/// </summary>
	public class CustomValidatorBase : ICustomValidator
	{
		/// <summary>
		/// ExtendedValidState change event
		/// </summary>
		public event EventHandler ValidStateChanged;

		public CustomValidatorBase(Control control)
		{
		}

		/// <summary>
		/// Raise Event
		/// </summary>
		public void OnStatusChanged(EventArgs e)
		{
            // With no subscribers, nothing is raised.
            ValidStateChanged?.Invoke(this, e);
        }

		/// <summary>
		/// Is valid derived classes have to implement isvalid
		/// </summary>		
		public virtual bool IsValid(ref string message)
		{
			// The base clears the message and always reports valid. Derived validators override
			// this.
			message = "";
			return true;
		}
	}
}
