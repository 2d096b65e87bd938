/*
 * Shared keys, sizes, colours and the date format used as static values across the grid classes.
 */
using System.Drawing;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Grid
{

    public class GridConstants
    {
        public GridConstants() { }

        internal static string RowHeaderKey = "RowHeader";
        internal static string DateColKey = "Date";
        internal static string ColorColKey = "Color";

        // table dimensions
        internal static int detColWidth = 18;
        internal static int detPrintColWidth = 20;
        internal static int rowHeaderColWidth = 47;
        internal static int dateColWidth = 50;
        internal static int colBoxColWidth = 13;
        internal static int rowHeight = 18;

		// de mest ofte anvendte farver om nogen
		internal static Color backColor = Color.FromArgb(242,248,253);
		internal static Color headerColor = Color.FromArgb(255,255,255);
		/// <summary>
		/// GridCell.BackColor returns this colour for any dirty cell.
		/// </summary>
		internal static Color dirtyColor = Color.FromArgb(200,150,60);
		internal static Color mucoColor = Color.Blue;
		/// <summary>
		/// EditableGrid also uses this colour for the editor when input is invalid.
		/// </summary>
		internal static Color margoColor = Color.Red;
		internal static Color poche1Color = Color.Green;
		internal static Color poche2Color = Color.Blue;
		internal static Color poche3Color = Color.Red;

        /// <summary>
        /// Two-digit year format, used for the text of date cells.
        /// </summary>
        internal static string GRID_DATE_FORMAT = "dd-MM-yy";
    }
}
