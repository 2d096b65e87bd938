/*
 * Event argument types carry a change kind or the DataObject that was created, removed or updated,
 * with its original in the update case. DataObjectItems is a Hashtable whose indexer setter, Add
 * and Clear raise the internal ContentChanged event. Each of them raises the event before the
 * table itself changes.
 */
using System;

namespace PrireRel.Data {

    public class DataObjectChangedEventArgs : EventArgs {

        public DataObjectChangedEventArgs(DataObjectChangedTypes type) {
            this.Type = type;
        }

        public DataObjectChangedTypes Type {
            get;
            set;
        }
    }

    public class DataObjectCreatedEventArgs : EventArgs {

        public DataObjectCreatedEventArgs() {
        }

        public DataObjectCreatedEventArgs(DataObject createdDataObject) {
            CreatedDataObject = createdDataObject;
        }

        public DataObject CreatedDataObject {
            get;
            set;
        }
    }

    public class DataObjectItems : System.Collections.Hashtable {

        //Event
        internal event EventHandler ContentChanged;

        //Methods
        protected virtual void OnContentChanged(EventArgs e) {
            ContentChanged?.Invoke(this, e);
        }

        //Hashtable over-ride
        public override object this[object key] {
            get {
                return base[key];
            }
            // The event is raised before base[key] is assigned, so a handler that reads the table
            // still sees the previous value. It fires even when the same value is written again.
            set {
                //Signal the controls there were changes
                OnContentChanged(EventArgs.Empty);
                //Store the value
                base[key] = value;
            }
        }

        //Hashtable over-ride
        public override void Add(object key, object value) {
            //Signal the controls there were changes
            OnContentChanged(EventArgs.Empty);
            // Hashtable.Add throws ArgumentException on a duplicate key, but by then
            // ContentChanged has already fired for a change that did not happen.
            base.Add(key, value);
        }

        public override void Clear() {
            // The event fires even when the table is already empty.
            OnContentChanged(EventArgs.Empty);
            base.Clear();
        }
    }

    public class DataObjectRemovedEventArgs : EventArgs {

        public DataObjectRemovedEventArgs() {
        }

        public DataObjectRemovedEventArgs(DataObject removedDataObject) {
            this.RemovedDataObject = removedDataObject;
        }

        public DataObject RemovedDataObject {
            get;
            set;
        }
    }

    public class DataObjectUpdatedEventArgs : EventArgs {     

        public DataObjectUpdatedEventArgs() {
        }

        /// <summary>
        /// Both objects are kept so handlers can compare the state after the update with the state
        /// before it.
        /// </summary>
        public DataObjectUpdatedEventArgs(DataObject updatedDataObject, DataObject originalDataObject) {
            UpdatedDataObject = updatedDataObject;
            OriginalDataObject = originalDataObject;
        }

        public DataObject OriginalDataObject {
            get;
            set;
        }

        public DataObject UpdatedDataObject {
            get;
            set;
        }

    }
}
