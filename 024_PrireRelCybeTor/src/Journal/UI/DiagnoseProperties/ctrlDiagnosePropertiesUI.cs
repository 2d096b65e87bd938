/*
 * Holds the field declarations of the diagnose properties user control; its designer part creates
 * and lays out these controls. The internal members are the ones the properties process works with
 * directly: the status list, its approve menu item and context menu, the merged-notes box and the
 * note input box.
 */
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.DiagnoseProperties
	{
	/// <summary>
	/// Shows the status history and notes of a single diagnose.
	/// </summary>
	public partial class ctrlDiagnosePropertiesUI : System.Windows.Forms.UserControl
		{
			#region Variables
					
			private PrireRel.Controls.GroupBox groupBox1;
			private System.Windows.Forms.ColumnHeader columnHeaderStatus;
			private System.Windows.Forms.ColumnHeader columnHeaderBy;
			private System.Windows.Forms.ColumnHeader columnHeaderApprove;
			private PrireRel.Controls.Label labelDiagnose;
			/// <summary>
			/// Each row's Tag holds the status object it shows, which the approve action reads
			/// back.
			/// </summary>
			internal PrireRel.Controls.ListView listViewStatusHistory;
			internal System.Windows.Forms.MenuItem menuItemApprove;
			/// <summary>
			/// Read-only box for the merged notes; it is refilled on every refresh.
			/// </summary>
			internal PrireRel.Controls.TextBox textBoxCA;
			/// <summary>
			/// Free-text note input, limited to 4000 characters; its text decides whether Add is
			/// enabled.
			/// </summary>
			internal PrireRel.Controls.TextBox textBoxTA;
			internal System.Windows.Forms.ContextMenu contextMenu;
			private PrireRel.Controls.GroupBox groupBox2;
			private System.Windows.Forms.ColumnHeader columnHeaderPriority;
			private PrireRel.Controls.Panel panelTop;
			private PrireRel.Controls.Panel panelHistory;
			private PrireRel.Controls.Panel panelNotes;
			private PrireRel.Controls.Panel panelInput;

			#endregion
		} // public class
	} // namespace
