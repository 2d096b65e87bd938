/*
 * Status for a material item that adds planning data: expected start, expected duration in
 * appointment periods, department and a priority. Each public setter wraps its write in the base
 * StatusChanging and StatusChanged events. The constructor assigns the fields directly, so no
 * events fire while the object is built. newCopy builds a MaterialStatusItem through newInstance,
 * and copyStatus then fills in the base fields followed by these four.
 */
using System;
using log4net;
using System.Reflection;

namespace PrireRel.CybeTor.Journal.BM.Model
{
    public class MaterialStatusItem : BaseStatusItem
    {
        private DateTime? expectedStart;
        private int? expectedDuration;
        private int? department;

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

        private int priority = 1;
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Starts with no expected start and with duration and department at 0 rather than null.
        /// </summary>
        internal MaterialStatusItem(MaterialItem Item)
            : base(Item)
        {
            this.expectedStart = null;
            this.expectedDuration = 0;
            this.department = 0;
        }

        public new MaterialItem Item
        {
            get { return (MaterialItem)base.Item; }
        }

        /// <summary>
        /// The number of appointment periods this item takes
        /// </summary>
        public int? ExpectedDuration
        {
            get
            {
                return this.expectedDuration;
            }
            set
            {
                this.OnStatusChanging();
                this.expectedDuration = value;
                this.OnStatusChanged();
            }
        }

        /// <summary>
        /// The first possible time this item can start in
        /// </summary>
        public DateTime? ExpectedStart
        {
            get
            {
                return this.expectedStart;
            }
            set
            {
                this.OnStatusChanging();
                this.expectedStart = value;
                this.OnStatusChanged();
            }
        }

        /// <summary>
        /// Tells which Department the common clinic intervention is 
        /// associated with.
        /// </summary>
        public int? Department
        {
            get
            {
                return this.department;
            }
            set
            {
                this.OnStatusChanging();
                this.department = value;
                this.OnStatusChanged();
            }
        }




        protected override BaseStatusItem newInstance()
        {
            return new MaterialStatusItem(this.Item);
        }

        /// <summary>
        /// Expects ni to be a MaterialStatusItem, as newInstance supplies. The as-casts give null
        /// for any other type, and the first assignment then throws NullReferenceException.
        /// base.copyStatus reads Documented, so the source must already be documented. Each
        /// assignment goes through a setter, so the copy raises its own change events.
        /// </summary>
        public override void copyStatus(BaseStatusItem ni)
        {
            base.copyStatus(ni);
            (ni as MaterialStatusItem).ExpectedStart = this.ExpectedStart;
            (ni as MaterialStatusItem).ExpectedDuration = this.ExpectedDuration;
            (ni as MaterialStatusItem).Department = this.Department;
            (ni as MaterialStatusItem).Priority = this.Priority;

        }
    }
}
