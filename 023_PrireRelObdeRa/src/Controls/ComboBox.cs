/*
 * A combo box restyled with Verdana 7 and the shared green colours. It is fixed to DropDownList,
 * so only listed items can be chosen, and its selection-field height is set once its window handle
 * exists.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Security.Permissions;
using PrireRel.Controls;

namespace PrireRel.ObdeRa.Controls
{
	/// <summary>
	/// Summary description for ComboBox.
	/// </summary>
	[ToolboxItem(true)]
	[DesignTimeVisible(true)]
	public class ComboBox : PrireRel.Controls.ComboBox
	{
		const int CB_SETITEMHEIGHT = 0x0153;

		public ComboBox() : base()
		{
			this.DropDownStyle = ComboBoxStyle.DropDownList;
		}

		protected override void CreateHandle()
		{
			base.CreateHandle ();

			// Needs the handle from base.CreateHandle; wParam -1 targets the selection field,
			// setting its height to 13 pixels.
			SendMessage(this.Handle,CB_SETITEMHEIGHT,-1,13);
		}

		
		protected override Font CreateFont()
		{
			return new Font("Verdana", 7, FontStyle.Regular);
		}

		public override Color CreateBorderColor()
		{
			return Colors.SundMediumGreen;
		}

		public override Color CreateComboBoxButtonColor()
		{
			return Colors.SundLightGreen;
		}

		public override Color CreateComboBoxButtonPressedColor()
		{
			return Colors.SundMediumGreen;
		}

		public override Color CreateComboBoxButtonGlyphColor()
		{
			return Colors.SundMediumGreen;
		}

		public override Color CreateComboBoxButtonGlyphColorSelected()
		{
			return Colors.SundLightGreen;
		}
	}
}
