/*
 * Holds the planning status of an intervention item: expected start, expected duration in
 * appointment periods, department and a priority, alongside the base sign-offs, note and SKS code.
 * Every setter here raises StatusChanging before its write and StatusChanged after it, so
 * listeners see each edit. The constructor writes the fields directly. Copying runs newInstance,
 * then copyStatus, which sets these four values on top of the base copy.
 */
using System;
using log4net;
using PrireRel.CybeTor.Data;
using PrireRel.General;

namespace PrireRel.CybeTor.Journal.BM.Model.Status
{
    /// <summary>
    /// Contains the status for the intervention journal item, such as
    /// its planning and who documented and approved it.
    /// </summary>
    public class InterventionStatusItem : BaseStatusItem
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

        /// <summary>
        /// Default priority of 1; copies receive the source value through copyStatus, not through
        /// newInstance.
        /// </summary>
        private int priority = 1;
        internal InterventionStatusItem(InterventionItem Item)
            : base(Item)
        {
            // Direct field writes, so construction raises no status events; duration and
            // department begin at 0, not null.
            this.expectedStart = null;
            this.expectedDuration = 0;
            this.department = 0;
        }

        public new InterventionItem Item
        {
            get { return (InterventionItem)base.Item; }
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
            return new InterventionStatusItem(this.Item);
        }

        /// <summary>
        /// ni must be an InterventionStatusItem, which newCopy guarantees through newInstance; any
        /// other type makes the as-cast null, and the next line throws. The source also needs a
        /// Documented sign-off, because base.copyStatus reads its date and user.
        /// </summary>
        public override void copyStatus(BaseStatusItem ni)
        {
            base.copyStatus(ni);
            (ni as InterventionStatusItem).ExpectedStart = this.ExpectedStart;
            (ni as InterventionStatusItem).ExpectedDuration = this.ExpectedDuration;
            (ni as InterventionStatusItem).Department = this.Department;
            (ni as InterventionStatusItem).Priority = this.Priority;

        }


    }
}
