/*
 * Callback signatures for ListViewEx editing, with cells addressed by row and column number.
 */
using System.Drawing;

namespace PrireRel.CybeTor.Invoice.UI.ListViewEx
{
    public delegate void CellValueChangedArgs(int rowNumber);
    public delegate void EditBoxShownArgs(int rowNumber);
    public delegate void SpaceOnEditBoxArgs(int colNumber, Point cellLocation, int cellHeight);
    public delegate void ValuesUpdatedArgs(ref ListViewEx lv, int rowNumber, int colNumber);
}
