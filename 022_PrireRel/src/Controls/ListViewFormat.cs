/*
 * Base for formats that fill CleverListViewItem rows for a list view; each subclass supplies
 * Populate. GenerateCleverListViewItem loads the column config if it was not auto-loaded, creates
 * the row with the view's font and hands it to UpdateCleverListViewItem. That method clears the
 * row and calls Populate only when columns exist. It then checks that every column got a value
 * and, if Populate set no SortValues, takes them from the subitem texts.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using System.Drawing;

namespace PrireRel.Controls
{
    public abstract class ListViewFormat : IDisposable
    {
        private ListView _ListView;
        public ListView ListView
        {
            get { return _ListView; }
            set { _ListView = value; }
        }

        public ColumnHeader[] ColumnHeaders
        {
            get { return new ArrayList(this.ListView.Columns).ToArray(typeof(ColumnHeader)) as ColumnHeader[]; }
        }

        public abstract void Populate(CleverListViewItem CLVI);

        #region IDisposable Members

        public virtual void Dispose()
        {
        }

        #endregion

        internal void UpdateCleverListViewItem(CleverListViewItem CLVI)
        {
            CLVI.Text = "";
            // Name and Font are saved before SubItems.Clear() and put back afterwards, so a
            // refreshed row keeps its key and font.
            string tempName = CLVI.Name;
            Font keepFont = CLVI.Font;
            CLVI.SubItems.Clear();
            CLVI.Name = tempName;
            CLVI.Font = keepFont;

            if (this.ColumnHeaders.Length != 0)
                Populate(CLVI);

            if (CLVI.SubItems.Count == 0)
                throw new Exception("CleverlistviewItem, no display data added in the listviewformat!!! (columns disposed, bad event?)");

            // Extra subitems beyond the column count are allowed; only too few throws.
            if (CLVI.SubItems.Count < this.ListView.Columns.Count)
                throw new Exception("CleverlistviewItem, not enough display data added in the listviewformat!!! (missed a ColumnHeader?)");

            // This fallback sorts by text: subitems "Bob" and "42" give SortValues {"Bob", "42"},
            // compared as strings.
            if (CLVI.SortValues == null)
            {
                int i = 0;
                string[] temp = new string[CLVI.SubItems.Count];
                foreach (ListViewItem.ListViewSubItem lvsi in CLVI.SubItems)
                {
                    temp[i] = lvsi.Text;
                    i++;
                }
                CLVI.SortValues = temp;
            }
        }
        internal CleverListViewItem GenerateCleverListViewItem(Object obj)
        {
            if (!this._ListView.ColumnConfigAutoLoaded)
            {
                this._ListView.LoadColumnConfig();
            }

            CleverListViewItem CLVI = new CleverListViewItem(obj);
            CLVI.Font = this._ListView.Font;

            this.UpdateCleverListViewItem(CLVI);

            return CLVI;
        }
    }
}
