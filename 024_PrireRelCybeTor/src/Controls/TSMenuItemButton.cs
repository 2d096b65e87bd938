/*
 * Shows an ICommand as a push button. Assigning CommandItem copies the command's state onto the
 * button, event handlers keep enabled, tab and text changes in sync, and clicks are routed to the
 * command.
 */
using System;
using System.Drawing;
using System.Windows.Forms; 
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Controls
{
	public class TSMenuItemButton : PrireRel.Controls.Button
	{
		ICommand _cmdCommandItem = null; 

		/// <summary>
		/// The constructor creates these handlers once and keeps them, so the same delegate
		/// instances can be removed when CommandItem is replaced.
		/// </summary>
		private EventHandler _ehEnabledHandler;
		private EventHandler _ehTabIndexChangedHandler;
		private EventHandler _ehTabStopChangedHandler;
		private EventHandler _ehTextChangedHandler; 
		
		public TSMenuItemButton()
		{			
			// 72 is the minimum width, because CommandItem only ever widens the button.
			Width = 72;
			_ehEnabledHandler          = new EventHandler(EnabledChanged_Handler);
			_ehTabIndexChangedHandler  = new EventHandler(_emiMenuItem_TabIndexChanged);
			_ehTabStopChangedHandler   = new EventHandler(_emiMenuItem_TabStopChanged); 
			_ehTextChangedHandler      = new EventHandler(_emiMenuItem_TextChanged); 
			
		}

		public TSMenuItemButton(ICommand cmd) : this()
		{
			CommandItem = cmd; 
		}

		/// <summary>
		/// you can set the command item that xthis button represents
		/// </summary>
		public ICommand CommandItem 
		{
			get 
			{
				return _cmdCommandItem;
			}
			set 
			{
				// Detaching from the old command first stops it from updating this button after
				// replacement.
				if (_cmdCommandItem != null) 
				{
					_cmdCommandItem.EnabledChanged            -= _ehEnabledHandler; 
					_cmdCommandItem.TabIndexChanged           -= _ehTabIndexChangedHandler; 
					_cmdCommandItem.TabStopChanged            -= _ehTabStopChangedHandler;
					_cmdCommandItem.TextChanged               -= _ehTextChangedHandler; 
				}
				_cmdCommandItem = value; 
				if (_cmdCommandItem != null)
				{
					Enabled                 = _cmdCommandItem.Enabled; 					
					_cmdCommandItem.EnabledChanged            += _ehEnabledHandler; 
					_cmdCommandItem.TabIndexChanged           += _ehTabIndexChangedHandler; 
					_cmdCommandItem.TabStopChanged            += _ehTabStopChangedHandler;
					_cmdCommandItem.TextChanged               += _ehTextChangedHandler; 

					TabIndex                = _cmdCommandItem.TabIndex; 
					TabStop                 = _cmdCommandItem.TabStop;
					CausesValidation        = _cmdCommandItem.CausesValidation; 
					Visible                 = _cmdCommandItem.Visible; 

					// Width becomes the measured text plus 16 on each side, growing but never
					// shrinking. Text measuring 50 gives 82, so a width of 72 becomes 82; text
					// measuring 30 gives 62, and the width stays 72. Later TextChanged updates set
					// Text without remeasuring.
					if(_cmdCommandItem.Text != "") {
						this.Text = _cmdCommandItem.Text;
						StringFormat stringFormat = new StringFormat(StringFormat.GenericTypographic);
						PointF textPoint = new PointF(0, 0);
						Graphics g = this.CreateGraphics();

						float padding = 16.0f;

						float stringWidth = g.MeasureString(this.Text, this.Font, textPoint, stringFormat).Width + padding * 2;

						if(this.Width < stringWidth) {
							this.Width = (int)stringWidth;
						}
                    }
					Name = _cmdCommandItem.Name; 
				}
			}
		}

		protected override void OnClick(EventArgs e) 
		{
			// With a command assigned, base.OnClick is skipped, so the button's own Click
			// subscribers are not raised.
			if (CommandItem != null) 
			{
				CommandItem.PerformClick(); 
				return;
			}
			base.OnClick(e); 
		}

		private void EnabledChanged_Handler(object sender, EventArgs args)
		{
			// These handlers run only while subscribed to a command, so CommandItem is non-null
			// here.
			Enabled = CommandItem.Enabled; 
		}
		private void _emiMenuItem_TabIndexChanged(object sender, EventArgs e)
		{
			TabIndex = _cmdCommandItem.TabIndex; 
		}

		private void _emiMenuItem_TabStopChanged(object sender, EventArgs e)
		{
			TabStop = _cmdCommandItem.TabStop; 
		}
		private void _emiMenuItem_TextChanged(object sender, EventArgs e)
		{
			Text = _cmdCommandItem.Text;
		}

	    public System.Drawing.ContentAlignment HAlignment
	    {
	        get
	        {
	            // Without a command, reads return MiddleRight and writes are dropped.
	            if (_cmdCommandItem == null)
	            {
	                return ContentAlignment.MiddleRight; 
	            }
	            return _cmdCommandItem.MenuButtonHAlignment;
	        }
	        set
	        {
	            if (_cmdCommandItem != null)
	            {
	                _cmdCommandItem.MenuButtonHAlignment = value; 
	            }
	        }
	    }
	}
}
