using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Controls
{
	/// <summary>
	/// Title bar label of the main frame: shows the UIP title and, in the patient journal context,
	/// whether the entry has been approved, right-aligned.
	/// </summary>
	public class ApprovedHeaderLable : Label
	{
		private const string TEXT_APPROVED = "Godkendt";
		private const string TEXT_NOT_APPROVED = "Ikke godkendt";

		private bool approved;
		private enumUIPContext uipContext = enumUIPContext.None;

		[DefaultValue(false)]
		public bool Approved
		{
			get { return approved; }
			set
			{
				approved = value;
				Invalidate();
			}
		}

		public enumUIPContext UIPContext
		{
			get { return uipContext; }
			set
			{
				uipContext = value;
				Invalidate();
			}
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			if ((uipContext & enumUIPContext.PatientJournal) == enumUIPContext.PatientJournal)
			{
				TextRenderer.DrawText(e.Graphics, approved ? TEXT_APPROVED : TEXT_NOT_APPROVED, Font, ClientRectangle,
					approved ? ForeColor : Color.FromArgb(240, 79, 0),
					TextFormatFlags.Right | TextFormatFlags.VerticalCenter | TextFormatFlags.SingleLine);
			}
		}
	}
}
