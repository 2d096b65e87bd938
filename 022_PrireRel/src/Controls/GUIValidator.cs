/*
 * Attaches validation rules to text boxes through designer extender properties and shows failures
 * with an ErrorProvider. Each Set method finds the control's ValidationSchema in the controls
 * dictionary, or creates one through AddTextBox, which also subscribes to the schema's
 * ValidStateChanged event. When a schema raises that event, the sending control's error icon is
 * updated and CurrentState is recomputed from all registered schemas before StatusChanged fires.
 * IsValid checks every registered control on demand, and can focus the first failure or leave
 * error display untouched.
 */
using System;
using System.ComponentModel;
using System.Collections;
using System.Windows.Forms;
using System.Collections.Generic;

namespace PrireRel.Controls {
    /// <summary>
    /// Summary description for GUIValidator.
    /// </summary>
    [ProvideProperty("IsEmail", typeof(System.Windows.Forms.Control))]
    [ProvideProperty("IsBlankAllowed", typeof(System.Windows.Forms.Control))]
    [ProvideProperty("IsCPR", typeof(System.Windows.Forms.Control))]
    [ProvideProperty("IsZIP", typeof(System.Windows.Forms.Control))]
    [ProvideProperty("IsPhone", typeof(System.Windows.Forms.Control))]
    [ProvideProperty("IsNumber", typeof(System.Windows.Forms.Control))]
    [ProvideProperty("IsCurrency", typeof(System.Windows.Forms.Control))]
    [ProvideProperty("HandleTextChanged", typeof(System.Windows.Forms.Control))]
    public class GUIValidator : System.ComponentModel.Component, IExtenderProvider {
        /// <summary>
        /// Created in InitializeComponent; every error icon this class shows or clears goes through
        /// it.
        /// </summary>
        private ErrorProvider EP;
        private bool mSetFocusOnError = false;
        /// <summary>
        /// Aggregate validity of all registered controls: the constructors start it at true, each
        /// schema state change recomputes it, and ClearErrors resets it to true.
        /// </summary>
        private bool mCurrentState = false;

        // occurs when any change in the page occurs
        public event EventHandler StatusChanged;

        /// <summary>
        /// Holds one schema per control, keyed by control reference; it is filled only through
        /// AddTextBox, so a control appears at most once.
        /// </summary>
        private Dictionary<Control, ValidationSchema> controls = new Dictionary<Control, ValidationSchema>();

        private System.ComponentModel.Container components = null;

        /// <summary>
        /// Adding itself to the container lets the designer-owned container dispose this component
        /// together with the form.
        /// </summary>
        public GUIValidator(System.ComponentModel.IContainer container) {

            ///
            /// Required for Windows.Forms Class Composition Designer support
            ///
            container.Add(this);
            InitializeComponent();
            // Starts valid, so a form with no registered controls reports a valid state.
            CurrentState = true;
        }

        public GUIValidator() {
            ///
            /// Required for Windows.Forms Class Composition Designer support
            ///
            InitializeComponent();
            CurrentState = true;
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if (disposing) {

                if (components != null) {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            EP = new ErrorProvider();
        }
        #endregion

        /// <summary>
        /// Creates and registers a schema and wires its state-change event to vs_ValidStateChanged.
        /// Dictionary.Add throws ArgumentException for a control that is already registered, which
        /// is why every Set method checks ContainsKey before calling this.
        /// </summary>
        public ValidationSchema AddTextBox(Control ctl) {
            ValidationSchema newVS = new ValidationSchema(ctl);
            controls.Add(ctl, newVS);
            newVS.ValidStateChanged += new EventHandler(vs_ValidStateChanged);
            return newVS;
        }

        // this method validates textbox and also sets valid data flags in textbox's tag
        //bSilent = dont show error in error provider
        private bool ValidateTextBox(ValidationSchema vs, bool bSetFocus, bool bSilent) {
            bool bValid = true;
            String ErrMesg = "";

            // IsValid may fill ErrMesg through the ref argument; it stays empty unless the schema
            // writes to it, and an empty message passed to SetError clears the control's error
            // icon.
            bValid = vs.IsValid(ref ErrMesg);


            // Select moves focus only to a failing control; a valid one never takes focus here.
            if ((bSetFocus) && (!bValid)) {
                vs.ctl.Select();
            }
            // In silent mode the error provider is not touched, so icons from earlier checks stay
            // visible.
            if(!bSilent) SetError(vs.ctl, ErrMesg);

            return bValid;
        }

        public void SetError(Control ctl, String message) {
            EP.SetError(ctl, message);
        }
        /// <summary>
        /// Copies the values into an ArrayList before looping. Clearing sets CurrentState to true
        /// directly, without raising StatusChanged, so listeners learn of the reset only by reading
        /// CurrentState.
        /// </summary>
        public void ClearErrors() {
            ArrayList alControls = new ArrayList(controls.Values);
            for (int i = 0; i < alControls.Count; i++) {
                ValidationSchema vs = (ValidationSchema)alControls[i];
                EP.SetError(vs.ctl, "");
            }
            mCurrentState = true;
        }
        public void ClearError(Control ctrl) {
            EP.SetError(ctrl, "");
        }

        /// <summary>
        /// Only TextBox and its subclasses get the extender properties in the designer; the Set
        /// methods themselves accept any Control when called from code.
        /// </summary>
        public bool CanExtend(object extendee) {
            if (extendee is TextBox) {
                return true;
            } else return false;
        }

        #region Vlidation Properties Area

        [Description("Email address validation. Check Validators.IsEmail() for rules")]
        [Category("Validation")]
        [DefaultValue(false)]
        public bool GetIsEmail(Control control) {
            // For an unregistered control the indexer throws KeyNotFoundException, which is caught
            // so the getter returns the DefaultValue of false; the other getters follow the same
            // pattern with their own defaults.
            try {
                return controls[control].IsEmail;
            } catch (Exception exc) {
                return false;
            }
        }
        /// <summary>
        /// Setting any property registers the control on first use, even when the value is the
        /// default, and from then on the control takes part in IsValid and in CurrentState.
        /// </summary>
        public void SetIsEmail(Control control, bool value) {
            ValidationSchema vs;
            if (controls.ContainsKey(control)) {
                vs = controls[control];
            } else vs = this.AddTextBox(control);

            vs.IsEmail = value;
        }

        [Description("Blank allowed for this TextBox ? Or similar to RequiredFieldValidator in ASP.NET")]
        [Category("Validation")]
        [DefaultValue(true)]
        public bool GetIsBlankAllowed(Control control) {
            try {
                // The property is the inverse of the schema's IsRequired flag, so the fallback of
                // true for an unregistered control means a blank field is accepted.
                return !controls[control].IsRequired;
            } catch (Exception exc) {
                return true;
            }
        }
        public void SetIsBlankAllowed(Control control, bool value) {
            ValidationSchema vs;
            if (controls.ContainsKey(control)) {
                vs = controls[control];
            } else vs = this.AddTextBox(control);

            // Stored inverted: setting IsBlankAllowed to false makes the field required.
            vs.IsRequired = !value;
        }


        [Description("Performs CPR validation on this TextBox.")]
        [Category("Validation")]
        [DefaultValue(false)]
        public bool GetIsCPR(Control control) {
            try {
                return controls[control].IsCpr;
            } catch (Exception exc) {
                return false;
            }
        }
        public void SetIsCPR(Control control, bool value) {
            ValidationSchema vs;
            if (controls.ContainsKey(control)) {
                vs = controls[control];
            } else vs = this.AddTextBox(control);

            vs.IsCpr = value;
        }



        [Description("Performs ZIP code validation. Only number format is validated.")]
        [Category("Validation")]
        [DefaultValue(false)]
        public bool GetIsZIP(Control control) {
            try {
                return controls[control].IsZip;
            } catch (Exception exc) {
                return false;
            }
        }
        public void SetIsZIP(Control control, bool value) {
            ValidationSchema vs;
            if (controls.ContainsKey(control)) {
                vs = controls[control];
            } else vs = this.AddTextBox(control);

            vs.IsZip = value;
        }

        [Description("Phone number validation. Check Validators.IsPhone() method for rules.")]
        [Category("Validation")]
        [DefaultValue(false)]
        public bool GetIsPhone(Control control)
        {
            try {
                return controls[control].IsPhone;
            }
            catch (Exception exc)
            {
                return false;
            }
        }
        public void SetIsPhone(Control control, bool value)
        {
            ValidationSchema vs;
            if (controls.ContainsKey(control))
            {
                vs = controls[control];
            }
            else vs = this.AddTextBox(control);

            vs.IsPhone = value;
        }



        [Description("Number validation. Check Validators.IsNumber() method for rules.")]
        [Category("Validation")]
        [DefaultValue(false)]
        public bool GetIsNumber(Control control)
        {
            try {
                return controls[control].IsNumber;
            }
            catch (Exception exc)
            {
                return false;
            }
        }
        public void SetIsNumber(Control control, bool value)
        {
            ValidationSchema vs;
            if (controls.ContainsKey(control))
            {
                vs = controls[control];
            }
            else vs = this.AddTextBox(control);

            vs.IsNumber = value;
        }



        [Description("Currency validation. Check Validators.IsCurrency() method for rules.")]
        [Category("Validation")]
        [DefaultValue(false)]
        public bool GetIsCurrency(Control control)
        {
            try {
                return controls[control].IsCurrency;
            }
            catch (Exception exc)
            {
                return false;
            }
        }
        public void SetIsCurrency(Control control, bool value)
        {
            ValidationSchema vs;
            if (controls.ContainsKey(control))
            {
                vs = controls[control];
            }
            else vs = this.AddTextBox(control);

            vs.IsCurrency = value;
        }

        [Description("If set to true, GUIValidator will listen to TextChanged event")]
        [Category("Validation")]
        [DefaultValue(false)]
        public bool GetHandleTextChanged(Control control)
        {
            try {
                return controls[control].HandleTextChangeEvent;
            }
            catch (Exception exc)
            {
                return false;
            }
        }
        public void SetHandleTextChanged(Control control, bool value)
        {
            ValidationSchema vs;
            if (controls.ContainsKey(control))
            {
                vs = controls[control];
            }
            else vs = this.AddTextBox(control);

            vs.HandleTextChangeEvent = value;
        }

        /// <summary>
        /// Error icons are updated; the two-argument overload can suppress that.
        /// </summary>
        public bool IsValid(bool bsetFocusOnError) {
            return IsValid(bsetFocusOnError, false);
        }
        public bool IsValid(bool bsetFocusOnError, bool bSilent)
        {
            bool bAllValid = true;
            // Controls are checked in the dictionary's enumeration order, which decides which
            // failing control gets focus. For controls A valid, B invalid and C invalid with focus
            // requested, B is selected, C is not, and the result is false.
            IEnumerator en = controls.Values.GetEnumerator();
            while (en.MoveNext())
            {
                ValidationSchema vs = (ValidationSchema)en.Current;
                // Every control is validated and marked; only the first failing control gets focus.
                bool bValid = ValidateTextBox(vs, bsetFocusOnError && bAllValid, bSilent);
                bAllValid = bAllValid && bValid;
            }
            return bAllValid;
        }

        /// <summary>
        /// Stores the new state before raising StatusChanged, so handlers that read CurrentState
        /// see the updated value.
        /// </summary>
        private void UpdateCurrentState(bool bValid) {
            CurrentState = bValid;
            this.OnStatusChanged(EventArgs.Empty);
        }

        // returns validation schema of a particular textbox or other input item
        public ValidationSchema GetValidationSchema(Control control) {
            // Returns null for a control never registered through AddTextBox or a Set method.
            if (controls.ContainsKey(control)) {
                return controls[control];
            } else return null;
        }

        //returns whether focus is to be set on error or not
        public bool SetFocusOnError {
            get {
                return mSetFocusOnError;
            }
            set {
                mSetFocusOnError = value;
            }
        }


        public bool CurrentState {
            get {
                return mCurrentState;
            }
            set {
                mCurrentState = value;
            }
        }
        #endregion

        /// <summary>
        /// listens to validationSchema valid state and updates the current state and error display
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void vs_ValidStateChanged(object sender, EventArgs e) {
            // CurrentState is true only when the sending control and all other controls are valid.
            String mesg = "";
            // The sender is a schema created by AddTextBox, since that is the only place this
            // handler is subscribed.
            ValidationSchema vs = (ValidationSchema)sender;
            bool bValdidycheck = vs.IsValid(ref mesg);
            // The && short-circuits: if the sender is invalid, the silent pass over all controls
            // is skipped; otherwise every schema, the sender included, is checked again without
            // touching any error icon.
            UpdateCurrentState(bValdidycheck && IsValid(false, true));
            // Only the sender's icon is updated here; other controls keep whatever icons they
            // already had.
            if (!bValdidycheck) 
                SetError(vs.ctl, mesg);
            else 
                SetError(vs.ctl, "");
        }

        /// <summary>
        /// Raises StatusChanged with this validator as sender; nothing happens when no handler is
        /// attached.
        /// </summary>
        protected virtual void OnStatusChanged(EventArgs e) {
            this.StatusChanged?.Invoke(this, e);
        }
    }
}
