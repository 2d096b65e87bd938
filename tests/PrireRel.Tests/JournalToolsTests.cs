using System.Collections;
using System.Windows.Forms;
using NUnit.Framework;
using PrireRel.General;

namespace PrireRel.Tests
{
    /// <summary>
    /// The rules of 022 that the dental journal tools (phrases M71, phases M51_B) rest on.
    /// </summary>
    [TestFixture]
    public class JournalToolsTests
    {
        [Test]
        public void TheAllCategoryOfAPopulatedComboHasTheNumberMinusOne()
        {
            using (ComboBox combo = new ComboBox { BindingContext = new BindingContext() })
            {
                new PhraseCategoryManager().Populate(combo, new ArrayList(), "PhraseCategoryText", "Alle");
                PhraseCategoryObject all = (PhraseCategoryObject)combo.Items[0];
                Assert.AreEqual("Alle", all.PhraseCategoryText);
                Assert.AreEqual(-1, all.PhraseCategoryId);
            }
        }

        /// <summary>
        /// A list that sorts by its own comparer reading SortedColumnHeader, as the phases view does,
        /// sorts rows added straight to Items on the DefaultSortedColumnIndex column.
        /// </summary>
        [Test]
        public void RowsAddedToItemsSortOnTheDefaultColumn()
        {
            using (PrireRel.Controls.ListView list = new PrireRel.Controls.ListView())
            {
                list.Columns.Add("Behandling");
                list.Columns.Add("Oprettet");
                list.DefaultSortedColumnIndex = 1;
                list.Sorting = SortOrder.Ascending;
                Assert.AreNotEqual(System.IntPtr.Zero, list.Handle);
                list.ListViewItemSorter = new HeaderComparer(list);
                list.Items.Add(new ListViewItem(new[] { "a", "2" }));
                list.Items.Add(new ListViewItem(new[] { "b", "1" }));
                Assert.AreEqual("b", list.Items[0].Text);
            }
        }

        private class HeaderComparer : IComparer
        {
            private readonly PrireRel.Controls.ListView list;

            public HeaderComparer(PrireRel.Controls.ListView list)
            {
                this.list = list;
            }

            public int Compare(object x, object y)
            {
                int column = list.SortedColumnHeader.Index;
                return string.Compare(((ListViewItem)x).SubItems[column].Text, ((ListViewItem)y).SubItems[column].Text);
            }
        }
    }
}
