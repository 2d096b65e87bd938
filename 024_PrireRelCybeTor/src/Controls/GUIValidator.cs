/*
 * Lets a form attach validation rules (email, required, CPR, ZIP, phone, integer, money,
 * text-change handling) to text boxes as designer properties, and checks them on demand. Each
 * control maps to one ValidationSchema in Ctls. Any Set... call creates that schema on first use
 * through AddTextBox, and until then the matching Get... returns its default. IsValid walks every
 * schema and marks failures through one ErrorProvider. A schema raising ValidStateChanged triggers
 * a revalidation that updates CurrentState and raises StatusChanged.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using System.Security.Cryptography;

namespace PrireRel.CybeTor.Controls 
{
	/// <summary>
	/// Each ProvideProperty name pairs with a Get/Set method pair below, and the designer shows it
	/// as a property on every control that CanExtend accepts.
	/// </summary>
	[ProvideProperty("IsEmail", typeof(Control))]
	[ProvideProperty("IsBlankAllowed", typeof(Control))]
	[ProvideProperty("IsCPR", typeof(Control))]
	[ProvideProperty("IsZIP", typeof(Control))]
	[ProvideProperty("IsPhone", typeof(Control))]
	[ProvideProperty("IsInteger", typeof(Control))]
	[ProvideProperty("IsMoney", typeof(Control))]
    [ProvideProperty("HandleTextChanged", typeof(Control))]
	public class GUIValidator : System.ComponentModel.Component, IExtenderProvider
	{
		/// <summary>
		/// One ErrorProvider marks every registered control, through both SetError and ClearErrors.
		/// </summary>
		private System.Windows.Forms.ErrorProvider EP;
		private System.ComponentModel.Container components;
		private bool mSetFocusOnError;
		private bool mCurrentState;
		public event EventHandler StatusChanged;
		/// <summary>
		/// Keys are controls and values are their ValidationSchema; a control appears at most once,
		/// since Hashtable.Add rejects duplicate keys.
		/// </summary>
		private Hashtable Ctls = new Hashtable();
		/// <summary>
		/// AddTextBox copies this into each new schema, and the Enabled setter pushes it to
		/// existing ones.
		/// </summary>
		private bool _enabled = true;


		public GUIValidator(System.ComponentModel.IContainer container)
		{

			// Registering with the container lets the form's designer code dispose this component
			// together with the form.
			container.Add(this);

			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			// Starts valid until a schema first reports a change.
			CurrentState = true;
		}


		public GUIValidator()
		{

			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			CurrentState = true;
		}


		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		private void InitializeComponent()
		{
			this.EP = new System.Windows.Forms.ErrorProvider();
		}

		/// <summary>
		/// Creates and registers the schema for a control and subscribes to its ValidStateChanged.
		/// Calling it for a control already in Ctls throws ArgumentException, so the Set... methods
		/// check ContainsKey first.
		/// </summary>
		public ValidationSchema AddTextBox(Control ctl)
		{
			ValidationSchema vs = new ValidationSchema(ctl);
			vs.Enabled      = Enabled; 
			Ctls.Add(ctl,vs);
			vs.ValidStateChanged += new System.EventHandler(this.vs_ValidStateChanged);
			return vs;
		}
		
		/// <summary>
		/// The message starts empty and holds whatever IsValid writes back. Focus moves only on
		/// failure and only when asked, and unless bSilent is set the message is placed next to the
		/// control.
		/// </summary>
		private bool ValidateTextBox(ValidationSchema vs, bool bSetFocus, bool bSilent)
		{
			bool bResult = true;
			string ErrString = "";
			bResult = vs.IsValid(ref ErrString);
			if (bSetFocus && !bResult)
				vs.ctl.Focus();
			if (!bSilent)
				SetError(vs.ctl,ErrString); 
			return bResult;
		}

		public void SetError(Control ctl, string message) 
		{
			EP.SetError(ctl, message); 
		}

		public void ClearErrors() 
		{
			// Clears the error mark on every registered control. mCurrentState is set directly, so
			// StatusChanged is not raised.
			ArrayList AL = new ArrayList(Ctls.Values);
			for(int i=0; i<AL.Count; i++)
			{
				ValidationSchema vs = (ValidationSchema)AL[i];
				EP.SetError(vs.ctl,"");
			}
			mCurrentState=true;
		}

		/// <summary>
		/// Can extend only textboxes.
		/// </summary>
		/// <param name="extendee"></param>
		/// <returns></returns>
		public bool CanExtend(object extendee) 
		{
			// The is test also accepts TextBox subclasses, but the Set... methods themselves take
			// any Control.
			if(extendee is TextBox)
				return true;
			return false;
		}

		

		[DescriptionAttribute("Email address validation. Check Validators.IsEmail() for rules")]
		[CategoryAttribute("Validation")]
		[DefaultValueAttribute(false)]
		public bool GetIsEmail(Control control) 
		{
			// For a control with no schema, the Hashtable returns null and reading IsEmail throws;
			// the catch turns that into false, matching DefaultValue. The other getters below work
			// the same way with their own defaults.
			try 
			{
				ValidationSchema vs = ((ValidationSchema)(Ctls[control]));
				return vs.IsEmail;
			} 
			catch (Exception) 
			{
			}	
			return false;
		}

		public void SetIsEmail(Control control, bool value) 
		{
			ValidationSchema vs;
			if(Ctls.ContainsKey(control)) 
			{
				vs = (ValidationSchema)Ctls[control];
			}
			else 
			{
				// The first property set for a control registers it, so that control joins every
				// later IsValid pass even if the value assigned is false.
				vs = AddTextBox(control);
			}
			vs.IsEmail = value;
		}


		[DescriptionAttribute("Blank allowed for this TextBox ? Or similar to RequiredFieldValidator in ASP.NET")]
		[CategoryAttribute("Validation")]
		[DefaultValueAttribute(true)]		
		public bool GetIsBlankAllowed(Control control) 
		{
			try 
			{
				ValidationSchema vs = ((ValidationSchema)(Ctls[control]));
				// The value is stored inverted: blank allowed means not required, and an
				// unregistered control reports true.
				return !vs.IsRequired;
			} 
			catch (Exception) 
			{
			}	
			return true;
		}

		public void SetIsBlankAllowed(Control control, bool value) 
		{
			ValidationSchema vs;
			if(Ctls.ContainsKey(control)) 
			{
				vs = (ValidationSchema)Ctls[control];
			}
			else 
			{
				vs = AddTextBox(control);
			}
			vs.IsRequired=!value;
		}

		[DescriptionAttribute("Performs CPR validation on this TextBox.")]
		[CategoryAttribute("Validation")]		
		[DefaultValueAttribute(false)]		
		public bool GetIsCPR(Control control) 
		{
			try 
			{
				ValidationSchema vs = ((ValidationSchema)(Ctls[control]));
				return vs.IsCpr;
			} 
			catch (Exception) 
			{
			}	
			return false;
		}

		public void SetIsCPR(Control control, bool value) 
		{
			ValidationSchema vs;
			if(Ctls.ContainsKey(control)) 
			{
				vs = (ValidationSchema)Ctls[control];
			}
			else 
			{
				vs = AddTextBox(control);
			}
			vs.IsCpr = value;
		}

		[DescriptionAttribute("Performs ZIP code validation. Only number format is validated.")]
		[CategoryAttribute("Validation")]		
		[DefaultValueAttribute(false)]		
		public bool GetIsZIP(Control control) 
		{
			try 
			{
				ValidationSchema vs = ((ValidationSchema)(Ctls[control]));
				return vs.IsZip;
			} 
			catch (Exception) 
			{
			}	
			return false;
		}

		public void SetIsZIP(Control control, bool value) 
		{
			ValidationSchema vs;
			if(Ctls.ContainsKey(control)) 
			{
				vs = (ValidationSchema)Ctls[control];
			}
			else 
			{
				vs = AddTextBox(control);
			}
			vs.IsZip = value;
		}

		[DescriptionAttribute("Phone number validation. Check Validators.IsPhone() method for rules.")]
		[CategoryAttribute("Validation")]		
		[DefaultValueAttribute(false)]		
		public bool GetIsPhone(Control control) 
		{
			try 
			{
				ValidationSchema vs = ((ValidationSchema)(Ctls[control]));
				return vs.IsPhone;
			} 
			catch (Exception) 
			{
			}	
			return false;
		}

		public void SetIsPhone(Control control, bool value) 
		{
			ValidationSchema vs;
			if(Ctls.ContainsKey(control)) 
			{
				vs = (ValidationSchema)Ctls[control];
			}
			else 
			{
				vs = AddTextBox(control);
			}
			vs.IsPhone = value;
		}

		[DescriptionAttribute("If set to true, GUIValidator will listen to TextChanged event")]
		[CategoryAttribute("Validation")]		
		[DefaultValueAttribute(false)]		
		public bool GetHandleTextChanged(Control control) 
		{
			try 
			{
				ValidationSchema vs = ((ValidationSchema)(Ctls[control]));
				return vs.HandleTextChangeEvent;
			} 
			catch (Exception) 
			{
			}	
			return false;
		}

		public void SetHandleTextChanged(Control control, bool value) 
		{
			ValidationSchema vs;
			if(Ctls.ContainsKey(control)) 
			{
				vs = (ValidationSchema)Ctls[control];
			}
			else 
			{
				vs = AddTextBox(control);
			}
			vs.HandleTextChangeEvent = value;
		}

		[DescriptionAttribute("Performs integer validation. Only number format is validated.")]
		[CategoryAttribute("Validation")]		
		[DefaultValueAttribute(false)]		
		public bool GetIsInteger(Control control) 
		{
			try 
			{
				ValidationSchema vs = ((ValidationSchema)(Ctls[control]));
				return vs.IsInteger;
			} 
			catch (Exception) 
			{
			}	
			return false;
		}

		public void SetIsInteger(Control control, bool value) 
		{
			ValidationSchema vs;
			if(Ctls.ContainsKey(control)) 
			{
				vs = (ValidationSchema)Ctls[control];
			}
			else 
			{
				vs = AddTextBox(control);
			}
			vs.IsInteger = value;
		}

		[DescriptionAttribute("Performs money validation. Only money format is validated.")]
		[CategoryAttribute("Validation")]		
		[DefaultValueAttribute(false)]		
		public bool GetIsMoney(Control control) 
		{
			try 
			{
				ValidationSchema vs = ((ValidationSchema)(Ctls[control]));
				return vs.IsMoney;
			} 
			catch (Exception) 
			{
			}	
			return false;
		}

		public void SetIsMoney(Control control, bool value) 
		{
			ValidationSchema vs;
			if(Ctls.ContainsKey(control)) 
			{
				vs = (ValidationSchema)Ctls[control];
			}
			else 
			{
				vs = AddTextBox(control);
			}
			vs.IsMoney = value;
		}

		public bool IsValid(bool bsetFocusOnError)
		{
			return IsValid(bsetFocusOnError, false);
		}

		public bool IsValid(bool bsetFocusOnError, bool bSilent)
		{
			bool bResult=true;
			
			// Order follows the Hashtable's enumeration, not tab or insertion order, so "first
			// failing" means first in that order.
			IEnumerator vsEnum = Ctls.Values.GetEnumerator();
			while (vsEnum.MoveNext())
			{
				ValidationSchema vs = (ValidationSchema)vsEnum.Current;
				// Every schema is validated and marked; only the first failing control gets focus.
				bool bValid = ValidateTextBox(vs, bsetFocusOnError && bResult, bSilent);
				// bResult is combined after the call so later schemas are never skipped. With A
				// valid, B invalid and C invalid, B receives focus because bResult is still true
				// when it is passed, C is marked without focus, and the result is false.
				bResult = bResult && bValid;
			}
			return bResult;
		}

		/// <summary>
		/// Raises StatusChanged with null event args on every call, even when the state is
		/// unchanged.
		/// </summary>
		private void UpdateCurrentState(bool bValid)
		{
			CurrentState = bValid;
			if (StatusChanged != null) StatusChanged.Invoke(this, null);
		}

		/// <summary>
		/// The validation schema required to validate a control
		/// </summary>
		/// <param name="control"></param>
		/// <returns></returns>
		public ValidationSchema GetValidationSchema(Control control)
		{
			// Returns null for a control that was never registered.
			return (ValidationSchema)Ctls[control];
		}

		/// <summary>
		/// Only vs_ValidStateChanged reads this; IsValid takes its own focus flag.
		/// </summary>
		public bool SetFocusOnError
		{
			get {return mSetFocusOnError;}
			set {mSetFocusOnError=value;}
		}

		public bool CurrentState 
		{
			get {return mCurrentState;}
			set {mCurrentState = value;}
		}
		public bool Enabled 
		{
			get { return _enabled; }
			// Updates every schema registered so far, and schemas added later pick the value up in
			// AddTextBox.
			set {
				_enabled = value; 
				IEnumerator vsEnum = Ctls.Values.GetEnumerator(); 
				while(vsEnum.MoveNext()) 
				{
					((ValidationSchema)vsEnum.Current).Enabled = _enabled; 
                }
            }
		}




		/// <summary>
		/// Revalidates the schema that raised the event. CurrentState is true only when it and all
		/// other controls are valid.
		/// </summary>
		private void vs_ValidStateChanged(object sender, System.EventArgs e)
		{
			string Msg="";
			ValidationSchema vs = (ValidationSchema)sender;
			bool valid = vs.IsValid(ref Msg);
			// The sender is validated once here for its message, then again inside the silent
			// IsValid, which checks all schemas without touching error marks or focus.
			UpdateCurrentState(valid && IsValid(false, true));
			if (!valid)
				SetError(vs.ctl, Msg);
			else
				SetError(vs.ctl, "");
			// Focus moves only on failure with SetFocusOnError on, after the error mark is set.
			if (!valid && SetFocusOnError) vs.ctl.Focus();
		}

	}
}
