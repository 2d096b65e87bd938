/*
 * Raises a single ContentChanged event whenever the content of a watched input control changes,
 * passing that control as sender. The NotifyOnChange extender property stores a per-control flag
 * in a hashtable. The first time a control's flag is set, the watcher subscribes to the change
 * event that fits the control's type, and later sets only update the flag. OnContentChanged
 * forwards an event only while the control's flag is true, so turning the flag off silences a
 * control without unsubscribing it.
 */
using System;
using System.ComponentModel;
using System.Collections;
using System.Windows.Forms;

namespace PrireRel.Controls {
	/// <summary>
	/// Summary description for GUIWatcher.
	/// </summary>
	[ProvideProperty("NotifyOnChange",typeof(System.Windows.Forms.Control))]
	[System.Drawing.ToolboxBitmap(typeof(System.Windows.Forms.ErrorProvider))]
	public class GUIWatcher:System.ComponentModel.Component, IExtenderProvider {

		public event System.EventHandler ContentChanged;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;
		/// <summary>
		/// Maps each watched control to its boxed NotifyOnChange flag; a key exists only for
		/// controls whose type matched a branch in SetNotifyOnChange.
		/// </summary>
		protected Hashtable ctrls = new Hashtable();
		public GUIWatcher(System.ComponentModel.IContainer container) {

			///
			/// Required for Windows.Forms Class Composition Designer support
			///
			container.Add(this);
			InitializeComponent();
		}

		public GUIWatcher() {

			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing ) {
			if( disposing ) {

				if (components != null) {
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			// 
			// GUIWatcher
			// 
		}
		#endregion

		#region Required properties for IExtenderProvider
		/// <summary>
		/// The type checks use IsAssignableFrom, so subclasses of the listed control types are
		/// extended too.
		/// </summary>
		public virtual bool CanExtend(object extendee) {
			if(typeof(ComboBox).IsAssignableFrom(extendee.GetType()))
				return true;
			else if(typeof(CheckedListBox).IsAssignableFrom(extendee.GetType()))
				return true;
			else if(typeof(CheckBox).IsAssignableFrom(extendee.GetType()))
				return true;
			else if(typeof(RadioButton).IsAssignableFrom(extendee.GetType()))
				return true;
			else if(typeof(DateTimePicker).IsAssignableFrom(extendee.GetType()))
				return true;
			else if(typeof(TextBox).IsAssignableFrom(extendee.GetType()))
				return true;
			else if (typeof(MaskedTextBox).IsAssignableFrom(extendee.GetType()))
				return true;
			else if (typeof(ColorPickerPanel).IsAssignableFrom(extendee.GetType()))
				return true;
			else if( typeof( SimpleDateTimePicker).IsAssignableFrom( extendee.GetType() ) ) 
				return true;
			else if( typeof( Grid).IsAssignableFrom( extendee.GetType() ) ) 
				return true;
            else if (typeof(OneLineTextBox).IsAssignableFrom(extendee.GetType()))
                return true; 
            else if (typeof(GenericListSelector).IsAssignableFrom(extendee.GetType()))
                return true;
			else return false;

		}
		
		[Description("Watches for changes and notifyes if true")]
	    [Category("Watch")]
		[DefaultValue(false)]
		public bool GetNotifyOnChange(Control control) {
			// Controls never set, or whose type no branch handled, report false, matching the
			// DefaultValue.
			if(ctrls.Contains(control))
				return (bool) ctrls[control];
			else{
				return false;
			}			
		}

		public virtual void SetNotifyOnChange(Control control, bool value) {
			// For a control already watched only the flag changes, so its event handler is never
			// attached twice.
			if(ctrls.ContainsKey(control)) {
				ctrls[control]=value;
			}
			else {
				//bah. but no idea how to make it generic.
				//if you need to look for another field, better get this generic 
				//by making a interface method to get the data and generalising the eh property...
				if( typeof( SimpleDateTimePicker).IsAssignableFrom(control.GetType()) ) {
					// Branches are tried in order and the first match wins, so a subclass that
					// matches an earlier base-type check is wired to that base type's event. A
					// control matching no branch is not stored at all.
					ctrls.Add(control,value);
					((SimpleDateTimePicker)control).ValueChanged += new EventHandler( OnContentChanged );
				}
				else if( typeof( TextBox ).IsAssignableFrom(control.GetType()) ) {
					ctrls.Add(control,value);
					((TextBox)control).TextChanged += new EventHandler( OnContentChanged );
				}
				else if (typeof(MaskedTextBox).IsAssignableFrom(control.GetType()))
                {
					ctrls.Add(control, value);
					((MaskedTextBox)control).TextChanged += new EventHandler(OnContentChanged);
				}
				else if( typeof( ComboBox ).IsAssignableFrom(control.GetType()) ) {
					ctrls.Add(control,value);
					((ComboBox)control).SelectedIndexChanged += new EventHandler( OnContentChanged );
					// An editable combo box can also change through typed text, so TextChanged is
					// watched as well; in DropDownList style the text changes only through
					// selection.
					if( ((ComboBox)control).DropDownStyle != ComboBoxStyle.DropDownList )
						control.TextChanged += new EventHandler( OnContentChanged );
				}
				else if( typeof( CheckedListBox ).IsAssignableFrom(control.GetType()) ) {
					ctrls.Add(control,value);
					((CheckedListBox)control).CheckedStateChanged += new EventHandler( OnContentChanged );
				}
				else if( typeof( CheckBox ).IsAssignableFrom(control.GetType()) ) {
					ctrls.Add(control,value);
					((CheckBox)control).CheckedChanged += new EventHandler( OnContentChanged );
				}
				else if( typeof( RadioButton ).IsAssignableFrom(control.GetType()) ) {
					ctrls.Add(control,value);
					((RadioButton)control).CheckedChanged += new EventHandler( OnContentChanged );
				}
				else if( typeof( ColorPickerPanel ).IsAssignableFrom(control.GetType()) ) {
					// OnContentChanged takes plain EventArgs, so through delegate parameter
					// contravariance it can be bound to EventHandler<T> for these derived
					// event-args types.
					ctrls.Add(control,value);
					((ColorPickerPanel)control).ColorChanged += new EventHandler<ColorPickerPanelColorChangedEventArgs>( OnContentChanged );
				}
				else if( typeof( Grid ).IsAssignableFrom(control.GetType()) ) {
					ctrls.Add(control,value);
					((Grid)control).CellValueChangedEvent += new EventHandler<GridCellEventArgs>( OnContentChanged );
				}
                else if (typeof(OneLineTextBox).IsAssignableFrom(control.GetType()))
                {
                    ctrls.Add(control, value);
					((OneLineTextBox)control).OneLineTextBoxTextChanged += new EventHandler(OnContentChanged);
				}
				else if( typeof( CheckedListBox ).IsAssignableFrom(control.GetType()) ) {
					ctrls.Add(control,value);
					((CheckedListBox)control).CheckedStateChanged += new EventHandler(OnContentChanged );
				}
				else if( control.GetType().Name.ToLower().IndexOf( "datetimepicker" ) > -1 ) {
					// Matches any control whose type name contains "datetimepicker" in any letter
					// case; this is the branch a plain DateTimePicker reaches, since no earlier
					// branch checks for that type.
					ctrls.Add(control,value);
					((System.Windows.Forms.DateTimePicker)control).ValueChanged += new EventHandler( OnContentChanged );
				}
				else if( typeof( GenericListSelector).IsAssignableFrom(control.GetType()) ) {
					((GenericListSelector)control).DestinationChanged += new EventHandler( OnContentChanged );
					ctrls.Add(control,value);
				}
				
			}
		}
		#endregion

		/// <summary>
		/// Forwards only events from controls that are in the hashtable with a true flag, passing
		/// the original sender and event args on unchanged.
		/// </summary>
		protected virtual void OnContentChanged(object sender,EventArgs e) {
			if(ctrls.Contains(sender)) {
				if((bool)ctrls[sender]) {
                    this.ContentChanged?.Invoke(sender, e);
				}
			}
		}
	}
}
