/*
 * Wraps a ListViewEx that fills the panel and keeps a running total for each column flagged for a
 * sum row. PopulateColumns must run before items are loaded or totals are computed, because it
 * stores the column settings and sizes sumVals to the column count. When a cell is edited in the
 * list, lve_CellValueChanged recomputes the totals over all rows and then raises ValuesChanged
 * with the list, the row and the current column. UpdateSums does the same recomputation without
 * raising the event, and most other members pass straight through to the inner list.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Invoice.UI.ListViewEx
{
    public class Sheet : Panel
    {
        private Container components;

        private ListViewEx lve;

        /// <summary>
        /// Holds one formatted total per column, indexed like lve.Columns; entries for columns
        /// without a sum row or with an unhandled data type stay null.
        /// </summary>
        private string[] sumVals;

        /// <summary>
        /// Indexed by ColumnHeader.Index, so it needs an entry for every column in lve; an index
        /// error is swallowed by the try in the sum methods.
        /// </summary>
        private ListViewEx.ColumnItem[] colItems;

        private const int WM_HSCROLL = 276;

        [DllImport("user32.dll")]
        private static extern int SendMessage(IntPtr hWnd, int msg, int wParam, IntPtr lParam);

        public event ValuesUpdatedArgs ValuesChanged;

        public event EditBoxShownArgs EditBoxShown;

        public event SpaceOnEditBoxArgs SpaceOnEditBox;

        public ListViewEx TheListView => lve;

        public string[] SumVals => sumVals;

        public void AddItem(ListViewItem lvi)
        {
            lve.Items.Add(lvi);
        }

        public ListView.ListViewItemCollection Items => lve.Items;

        public void CloseEditBox()
        {
            lve.CloseEditBox();
        }

        /// <summary>
        /// Sets both the grid flag and the context-menu state, whereas the DisableGrid setter
        /// changes only the flag.
        /// </summary>
        public void DisableControl(bool disable)
        {
            lve.disableGrid = disable;
            lve.DisableContext(disable);
        }

        public bool DisableGrid
        {
            set
            {
                lve.disableGrid = value;
            }
        }

        /// <summary>
        /// Only this constructor creates lve, so members that reach lve need an instance built
        /// here, not through the parameterless constructor.
        /// </summary>
        public Sheet(IContainer container)
        {
            container.Add(this);
            InitializeComponent();
            lve = new ListViewEx();
            lve.Location = new Point(0, 0);
            lve.Dock = DockStyle.Fill;
            lve.BorderStyle = BorderStyle.FixedSingle;
            lve.CellValueChanged += lve_CellValueChanged;
            lve.EditBoxShown += lve_EditBoxShown;
            Controls.Add(lve);
        }

        private void lve_SpaceOnEditBox(int colNumber, Point cellLocation, int cellHeight)
        {
            SpaceOnEditBox(colNumber, cellLocation, cellHeight);
        }

        private void lve_EditBoxShown(int rowNumber)
        {
            // EditBoxShown is raised only when a handler is attached.
            if (EditBoxShown != null)
            {
                EditBoxShown(rowNumber);
            }
        }

        public Sheet()
        {
            InitializeComponent();
        }

        /// <summary>
        /// lve is in Controls, so the base Dispose releases it along with the panel.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            components = new Container();
        }

        /// <summary>
        /// Each call to CellValueChanged resums every row, so with 3 items the totals are rebuilt
        /// three times and ValuesChanged fires for rows 0, 1 and 2.
        /// </summary>
        public void UpdateList()
        {
            int c = 0;
            foreach (ListViewItem f in lve.Items)
            {
                CellValueChanged(c);
                c++;
            }
        }

        /// <summary>
        /// With no items the loop body never runs, so sumVals keeps its previous totals.
        /// </summary>
        public void UpdateSums()
        {
            int c = 0;
            foreach (ListViewItem f in lve.Items)
            {
                updateSums(c);
                c++;
            }
        }

        /// <summary>
        /// The row count comes from lvis rather than lve.Items; with a null array no recomputation
        /// or event happens.
        /// </summary>
        public void PopulateItems(ListViewItem[] lvis)
        {
            lve.PopulateItems(lvis);
            if (lvis != null)
            {
                int c = 0;
                foreach (ListViewItem f in lvis)
                {
                    CellValueChanged(c);
                    c++;
                }
            }
        }

        /// <summary>
        /// Replaces sumVals with a fresh array of nulls, which discards any earlier totals.
        /// </summary>
        public void PopulateColumns(ListViewEx.ColumnItem[] columns)
        {
            colItems = columns;
            lve.PopulateColumns(columns);
            sumVals = new string[columns.Length];
        }

        /// <summary>
        /// rowNumber does not narrow the work: every summed column is totalled over all rows, and
        /// the row only goes to the event.
        /// </summary>
        private void CellValueChanged(int rowNumber)
        {
            try
            {
                foreach (ColumnHeader f in lve.Columns)
                {
                    if (!colItems[f.Index].addSumRow)
                    {
                        continue;
                    }
                    // dataType is compared as an exact type-name string; a column of any other
                    // type keeps whatever total it held before.
                    switch (colItems[f.Index].dataType)
                    {
                        case "System.Double":
                            double doubleSum = 0.0;
                            for (int k = 0; k < lve.Items.Count; k++)
                            {
                                // Empty cells are skipped, so "1.5", "" and "2" add up to 3.5,
                                // shown as "3.50"; text is parsed with the current culture's
                                // number format.
                                if (lve.Items[k].SubItems[f.Index].Text != "")
                                {
                                    doubleSum += double.Parse(lve.Items[k].SubItems[f.Index].Text);
                                }
                            }
                            // The "0.00" format rounds to two decimals, so a sum of 3.456 is
                            // stored as "3.46".
                            sumVals[f.Index] = doubleSum.ToString("0.00");
                            break;
                        case "System.Int64":
                            long longSum = 0L;
                            for (int j = 0; j < lve.Items.Count; j++)
                            {
                                if (lve.Items[j].SubItems[f.Index].Text != "")
                                {
                                    longSum += long.Parse(lve.Items[j].SubItems[f.Index].Text);
                                }
                            }
                            sumVals[f.Index] = longSum.ToString();
                            break;
                        case "System.Int32":
                            int intSum = 0;
                            for (int i = 0; i < lve.Items.Count; i++)
                            {
                                if (lve.Items[i].SubItems[f.Index].Text != "")
                                {
                                    intSum += int.Parse(lve.Items[i].SubItems[f.Index].Text);
                                }
                            }
                            sumVals[f.Index] = intSum.ToString();
                            break;
                    }
                }
            }
            catch { }
            // Any parse or index error ends the loop: columns handled before it keep their new
            // totals, later columns keep their old ones, and the event is still raised.
            if (ValuesChanged != null)
            {
                // The list is passed by ref, so a handler that assigns to the parameter replaces
                // this Sheet's lve field.
                ValuesChanged(ref lve, rowNumber, lve.CurrColumn);
            }
        }

        /// <summary>
        /// Does the same recomputation without raising ValuesChanged. The Double, Int64 and Int32
        /// column types are handled here.
        /// </summary>
        private void updateSums(int rowNumber)
        {
            // The first failing column ends the pass just as in CellValueChanged, but here no
            // event follows to notify anyone.
            try
            {
                foreach (ColumnHeader f in lve.Columns)
                {
                    if (!colItems[f.Index].addSumRow)
                    {
                        continue;
                    }
                    switch (colItems[f.Index].dataType)
                    {
                        case "System.Double":
                            double doubleSum = 0.0;
                            for (int j = 0; j < lve.Items.Count; j++)
                            {
                                if (lve.Items[j].SubItems[f.Index].Text != "")
                                {
                                    doubleSum += double.Parse(lve.Items[j].SubItems[f.Index].Text);
                                }
                            }
                            sumVals[f.Index] = doubleSum.ToString("0.00");
                            break;
                        case "System.Int64":
                            long longSum = 0L;
                            for (int i = 0; i < lve.Items.Count; i++)
                            {
                                if (lve.Items[i].SubItems[f.Index].Text != "")
                                {
                                    longSum += long.Parse(lve.Items[i].SubItems[f.Index].Text);
                                }
                            }
                            sumVals[f.Index] = longSum.ToString();
                            break;
                        case "System.Int32":
                            int intSum = 0;
                            for (int i = 0; i < lve.Items.Count; i++)
                            {
                                if (lve.Items[i].SubItems[f.Index].Text != "")
                                {
                                    intSum += int.Parse(lve.Items[i].SubItems[f.Index].Text);
                                }
                            }
                            sumVals[f.Index] = intSum.ToString();
                            break;
                    }
                }
            }
            catch { }
        }

        private void lve_CellValueChanged(int rowNumber)
        {
            CellValueChanged(rowNumber);
        }

        /// <summary>
        /// Only the setter is overridden, so reading ContextMenu returns the panel's own value
        /// rather than the inner list's menu.
        /// </summary>
        public override ContextMenu ContextMenu
        {
            set
            {
                lve.ContextMenu = value;
            }
        }
    }
}
