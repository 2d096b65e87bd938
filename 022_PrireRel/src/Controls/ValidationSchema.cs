/*
 * Attaches validation rules to one Windows Forms control and checks the control's Text against
 * them. The constructor subscribes to the control's Validated event, and to TextChanged when the
 * control is a TextBox. Those events and every added custom validator all lead to
 * OnValidStateChanged, which raises ValidStateChanged. IsValid runs the checks chosen by the
 * public flags, then the custom validators, then the required/blank rule, and returns one message
 * through its ref parameter. ToString and FromString save and restore only the email, required,
 * CPR and zip flags.
 */
using System;
using System.Collections;
using System.Windows.Forms;

namespace PrireRel.Controls
{
	/// <summary>
	/// Summary description for ValidationSchema.
	/// </summary>
	public class ValidationSchema
	{
		public bool IsEmail;
		public bool IsRequired;
        public bool IsCpr;
		public bool IsZip;
		public bool IsPhone;
		public bool IsNumber;
        public bool IsCurrency;
        public bool IsPartialCPR;
        public bool HandleTextChangeEvent;

		public Control ctl;

		private ArrayList _customValidators;

        public event EventHandler ValidStateChanged;

		public ValidationSchema(Control _ctl)
		{
			ctl = _ctl;
			
			ctl.Validated += new EventHandler(ctl_Validated);

            // Only a TextBox gets the text-change hook, and it raises the event only while
            // HandleTextChangeEvent is true.
            if (ctl is TextBox)
            {
                ((TextBox)ctl).TextChanged += new EventHandler(ValidationSchema_TextChanged);
            }

			IsRequired = false;
			IsCpr = false;
			IsEmail = false;
			IsPhone = false;
			IsNumber = false;
            IsCurrency = false;
			IsZip = false;
            IsPartialCPR = false;
            HandleTextChangeEvent = false;

			_customValidators = new ArrayList();
		}

		/// <summary>
		/// With IsEmail and IsZip set, this returns "Email,Zip,". The required flag is written as
		/// "Blank", and the other flags are not written at all.
		/// </summary>
		public override String ToString()
		{
			string output = "";
			if (IsEmail)
				output += "Email,";
			if (IsRequired)
				output += "Blank,";
			if (IsCpr)
				output += "Cpr,";
			if (IsZip)
				output += "Zip,";
			return output;
		}

		public void FromString(String s)
		{
			// Case-sensitive substring search: each of these four flags is reset from the string,
			// while all other flags keep their values.
			IsEmail		= s.IndexOf("Email") > -1;
			IsRequired	= s.IndexOf("Blank") > -1;
            IsCpr		= s.IndexOf("Cpr")   > -1;
			IsZip		= s.IndexOf("Zip")   > -1;
		}

		public void AddCustomValidator(ICustomValidator cv)
		{
			_customValidators.Add(cv);
		    cv.ValidStateChanged += new EventHandler(cv_ValidStateChanged);
		}

		/// <summary>
		/// Hands the same message reference to each validator in turn and stops at the first one
		/// that reports false.
		/// </summary>
		private bool checkCustomValidators(ref String message)
		{
			bool returnValue = true;
			for (int i = 0; i < _customValidators.Count; i++)
			{
				ICustomValidator cv = (ICustomValidator) _customValidators[i];
				returnValue = returnValue && cv.IsValid(ref message);

				if (!returnValue)
					return false;
			}
			return returnValue;
		}

		/// <summary>
		/// Each failing check overwrites message, so the last failure wins: with IsZip and IsPhone
		/// set and the text "12", both checks fail and the phone message is returned.
		/// </summary>
		public bool IsValid(ref string message)
		{
			bool b = true;
			if (IsZip)
			{
				bool c = Validators.IsValidZip(ctl.Text); 
				if (!c)
				{
					message = "Ugyldigt postnummer";
					b = false;
				}
			}
            if (IsCpr)
            {

                bool c = Validators.IsValidCPR(ctl.Text);
                if (!c)
                {
                    message = "Ugyldigt CPR";
                    b = false;
                }
            }
            if (IsEmail)
			{
				bool c = Validators.IsValidEmail(ctl.Text); 
				if (!c)
				{
					message = "Ugyldig e-mail addresse";
					b = false;
				}
			}
			if (IsPhone)
			{
				bool c = Validators.IsValidPhone(ctl.Text); 
				if (!c)
				{
					message = "Ugyldigt telefonnummer";
					b = false;
				}
			}
			if (IsNumber)
			{
				bool c = Validators.IsValidNumber(ctl.Text); 
				if (!c)
				{
					message = "Ugyldigt tal";
					b = false;
				}
			}
			if (IsCurrency)
			{
				bool c = Validators.IsValidCurrency(ctl.Text); 
				if (!c)
				{
					message = "Ugyldigt tal";
					b = false;
				}
			}
            if (IsPartialCPR)
            {
                bool c = Validators.IsValidPartialCPR(ctl.Text);
                if (!c)
                {
                    message = "Invalid CPR";
                    b = false;
                }
            }

            // Custom validators run only when every built-in check has passed.
            if(b)
                if (!checkCustomValidators(ref message))
				    b = false;

			if (IsRequired)
			{
				if (Validators.IsBlank(ctl.Text))
				{
					message = "Værdien må ikke være blank";
					b = false;
				}
			}
			else
			{
				// An empty optional field counts as valid whatever failed above: with IsZip set
				// and empty text, the zip check fails, but this resets the result to true.
				if (Validators.IsBlank(ctl.Text))
					b = true;
			}

			// On success the message is cleared, which also discards any text a check or validator
			// wrote.
			if (b)
				message = "";
			return b;
		}

		private void cv_ValidStateChanged(object sender, EventArgs e)
		{
			OnValidStateChanged();
		}

		private void ctl_Validated(object sender, System.EventArgs e)
		{
			OnValidStateChanged();
		}

		private void OnValidStateChanged()
		{
			if (ValidStateChanged != null)
			{
				ValidStateChanged(this, null);
			}
		}

        private void ValidationSchema_TextChanged(object sender, EventArgs e)
        {
            if (HandleTextChangeEvent)
            {
                OnValidStateChanged();
            }
        }
	}
}
