/*
 * Lets the base GUIWatcher also watch CenterLineControl and ClinicSelector controls. Their change
 * events are forwarded to OnContentChanged, and each control's notify flag is kept in the
 * inherited ctrls map.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Controls
{
	public class GUIWatcher : PrireRel.Controls.GUIWatcher
	{
		/// <summary>
		/// Support for IExtenderProvider in order to implement the new features 
		/// that acts upon a group of controls
		/// </summary>
		/// <param name="container"></param>
		public GUIWatcher(IContainer container) : base(container){}

		public GUIWatcher() : base() { }

		public override void SetNotifyOnChange(Control control, bool value) 
		{
            base.SetNotifyOnChange(control, value);
			// A control already in ctrls only has its flag updated, so its event is subscribed
			// once, and setting false leaves that subscription in place.
			if (ctrls.ContainsKey(control)) 
			{
				ctrls[control] = value;
				return;
			}

			if(typeof(CenterLineControl).IsAssignableFrom(control.GetType()))
			{
                ((CenterLineControl)control).ValueChanged += new ValueChangedEventHandler(this.GUIWatcher_ValueChanged);
				ctrls.Add(control, value);
				return;
			}

			if(typeof(ClinicSelector).IsAssignableFrom(control.GetType()))
			{
                ((ClinicSelector)control).ClinicChanged += GUIWatcher_ClinicChanged;
				ctrls.Add(control, value);
				return;
			}
		}

        private void GUIWatcher_ClinicChanged(object sender, ClinicChangedEventArgs args)
        {
            // The clinic event args are not passed on; OnContentChanged gets a new empty
            // EventArgs.
            OnContentChanged(sender, new EventArgs());
        }

		private void GUIWatcher_ValueChanged(object sender, ValueChangedEventArgs e)
		{
			OnContentChanged(sender,e);
		}

		public override bool CanExtend(object extendee)
		{
			if ( typeof(CenterLineControl).IsAssignableFrom(extendee.GetType()) )
				return true;

			if ( typeof(ClinicSelector).IsAssignableFrom(extendee.GetType()) )
				return true;

			return base.CanExtend(extendee);
			
		}
	}
}
