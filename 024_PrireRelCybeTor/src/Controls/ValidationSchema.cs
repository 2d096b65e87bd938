/*
 * Attaches a set of format rules and custom validators to one control, checks its text against
 * them, and raises ValidStateChanged when its state may have changed. The event fires after the
 * control's Validated event, after TextChanged on a TextBox only when HandleTextChangeEvent is
 * set, and whenever an added custom validator reports a change. IsValid applies the format flags
 * first, then the custom validators, then the blank rule, and the blank rule can override the
 * earlier results.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using PrireRel.CybeTor.Controls.Validator;
using PrireRel.CybeTor.Data;
using PrireRel.Data.Filters ;

namespace PrireRel.CybeTor.Controls
{
	public class ValidationSchema
	{
		internal bool Enabled=true;
		public bool IsEmail;
		public bool IsRequired;
		public bool IsCpr;
		public bool IsZip;
		public bool IsInteger;
		public bool IsMoney;
		public bool IsPhone;
        public bool IsPartialCPR;
        /// <summary>
        /// The TextChanged handler is always attached for a TextBox; this flag only decides whether
        /// it raises the event.
        /// </summary>
        public bool HandleTextChangeEvent; // changes event state on text change event.
		public event EventHandler ValidStateChanged ;
		public Control ctl;
		private ArrayList _customValidators;
		public ValidationSchema(Control _ctl)
		{
			ctl = _ctl;
			ctl.Validated += new EventHandler(ctl_Validated) ;

			if (ctl is TextBox)
			{
				((TextBox)ctl).TextChanged +=new EventHandler(ValidationSchema_TextChanged);
			}


			IsRequired= false;
			IsCpr = false;
			IsEmail = false;
			IsPhone = false;
			IsZip = false;
            IsPartialCPR = false;
            IsInteger = false;
            IsMoney = false;
            HandleTextChangeEvent = false;
			_customValidators = new ArrayList();
		}

		/// <summary>
		/// Only the Email, Required (written as "Blank"), Cpr and Zip flags are encoded; the other
		/// flags are not written out.
		/// </summary>
		public override string ToString()
		{
			string s = "";
			if (IsEmail)
				s+="Email,";
			if (IsRequired)
				s+="Blank,";
			if (IsCpr)
				s+="Cpr,";
			if (IsZip)
				s+="Zip,";
			return s;
		}

		[Obsolete("FromString should not be called on ValidationSchema")]
		public void FromString(string s)
		{
			// Uses substring matching, so any string containing "Email" sets IsEmail, whatever
			// separators are used.
			IsEmail = s.IndexOf("Email")>-1;
			IsRequired = s.IndexOf("Blank")>-1;
			IsCpr = s.IndexOf("Cpr")>-1;
			IsZip = s.IndexOf("Zip")>-1;
		}

		public void AddCustomValidator(ICustomValidator cv)
		{
			_customValidators.Add(cv);
			cv.ValidStateChanged+=new EventHandler(cv_ValidStateChanged);
		}
		
		/// <summary>
		/// Stops at the first failing validator, whose message is the one kept; later validators
		/// are not called.
		/// </summary>
		private bool checkCustomValidators(ref string message)
		{
			bool result=true;
			for (int i=0; i<_customValidators.Count;i++)
			{
				ICustomValidator cv = (ICustomValidator) _customValidators[i];
				result = result && cv.IsValid(ref message);
				if (!result)
					return false;
			}
			return result;
		}

		public bool IsValid(ref string message)
		{
			// A disabled schema passes without touching the message.
			if( !Enabled)
				return true;

			// Every format check below runs, and each failure overwrites the message, so the last
			// failing flag wins: with IsCpr and IsEmail both failing, the email message is
			// returned.
			bool result = true;

			// Check the format of the text
			if ((IsZip)&&(!Validators.IsValidZip(ctl.Text)))
			{
				message="Ugyldigt Zip";
				result=false;
			}
			if ((IsCpr)&&(!Validators.IsValidCPR(ctl.Text)))
			{
				message="Ugyldigt CPR";
				result=false;
			}
			if ((IsEmail)&&(!Validators.IsValidEmail(ctl.Text)))
			{
				message="Ugyldigt Email address";
				result=false;
			}
            if ((IsPhone) && (!Validators.IsValidPhone(ctl.Text)))
            {
                message = "Ugyldigt phone number";
                result = false;
            }
            if ((IsInteger) && (!Validators.IsValidInt(ctl.Text)))
            {
                message = "Ugyldigt number";
                result = false;
            }
            if ((IsMoney) && (!Validators.IsValidMoney(ctl.Text)))
            {
                message = "Ugyldigt money value";
                result = false;
            }
            if ((IsPartialCPR) && (!Validators.IsValidPartialCPR(ctl.Text)))
            {
                message = "Ugyldigt CPR";
                result = false;
            }
            // Check for custom validators
			if (result)
				if (!checkCustomValidators(ref message))
					result = false;

			// Check for blank
			if (IsRequired)
			{
				if (Validators.IsBlank(ctl.Text))
				{
					message="Du skal angive en værdi!";
					result=false;
				}
			}
			else
			{
				// An optional empty or whitespace-only field counts as valid, even if a format or
				// custom check failed above.
				if (Validators.IsBlank(ctl.Text))
					result = true;
			}

			if (result)
				message = "";

			return result;
		}

		private void cv_ValidStateChanged(object sender, EventArgs e)
		{
			OnValidStateChanged();
		}

		private void ctl_Validated(object sender, EventArgs e)
		{
			OnValidStateChanged();
		}

		private void OnValidStateChanged()
		{
			if (ValidStateChanged!=null)
			{
				// Listeners receive null event arguments.
				ValidStateChanged.Invoke(this,null);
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
