using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using PrireRel.Controls;


namespace PrireRel.ObdeRa.Controls
{
	/// <summary>
	/// Summary description for CheckBox.
	/// </summary>
	[ToolboxItem(true)]
	[DesignTimeVisible(true)]
	public class CheckBox : PrireRel.Controls.CheckBox
	{
		protected override Font CreateFont()
		{
			return new Font("Verdana", 7, FontStyle.Regular);
		}

		protected override Pen CreateFramePen()
		{
			// The frame turns orange while the box has focus. This replaces the focus cue that
			// ShowFocusCues switches off.
			if (this.Focused)
				return new Pen(Colors.SundOrange);
			else
				return new Pen(Color.FromArgb(89, 216, 128));
		}

		protected override Color CreateForeColor()
		{
			return Color.FromArgb(0,0,0);
		}

		/// <summary>
		///new indexer for checkbox u can set it as it's sound
		///even in the old CheckBoxT 
		///
		/// </summary>
		public Framework.choices Value
		{
			// Only two states map here. Unchecked reads as undetermined, never as no. Any value
			// other than yes unchecks the box, so no and dontknow read back as undetermined.
			get { if (this.Checked)
					  return Framework.choices.yes;
				  else
					  return Framework.choices.undetermined; }
			set { if (value == PrireRel.ObdeRa.Framework.choices.yes)
					 this.Checked = true;
				  else
					  this.Checked = false; }
		}
		/// <summary>
		/// overriden is focus cue to prevent stupid dotted line on focused object
		/// </summary>
		protected override bool ShowFocusCues
		{
		   // Always false, so Windows draws no dotted focus rectangle on this control.
		   get {
				return false;
		   }
		}
	}
}
