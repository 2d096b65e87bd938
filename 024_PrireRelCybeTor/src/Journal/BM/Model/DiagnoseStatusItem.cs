/*
 * Status for a diagnose item that adds a Priority, starting at 1, whose setter raises
 * StatusChanging before the write and StatusChanged after it.
 */
using log4net;

namespace PrireRel.CybeTor.Journal.BM.Model
{
    public class DiagnoseStatusItem : BaseStatusItem
    {
        internal DiagnoseStatusItem(DiagnoseItem Item)
            : base(Item)
        {
        }

        public new DiagnoseItem Item
        {
            get { return (DiagnoseItem)base.Item; }
        }

        private int priority = 1;

        public int Priority
        {
            get { return this.priority; }
            set
            {
                this.OnStatusChanging();
                this.priority = value;
                this.OnStatusChanged();
            }
        }

        protected override BaseStatusItem newInstance()
        {
            // Priority is carried over here because this class does not override copyStatus, so
            // base.copyStatus would not copy it.
            return new DiagnoseStatusItem(this.Item)
            {
                Priority = this.Priority
            };
        }
    }
}
