using System;
using System.Collections;
using log4net;
using System.Reflection;
using PrireRel.Data;

namespace PrireRel.CybeTor.Journal.BM.Backend
{

    // Keeps track of and manages the series of Journal*Operation so theyre
    // in the right order and only associates working with other entries of
    // the same set of changes. LocalEntityId tells us what we're working with in that regard.
    // This object is stored in the backend/source/runtime so the Driver (BaseJournalEntryDriver)
    // can pick up references to data from previously created entries, which does not yet exist
    // on the server but does in the frontend/source/runtime.
    
    internal class JournalChangeSet : DataObject, IEnumerable
    {
        private static ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        
        // Somewhere to keep our BaseJournalOperation
        private ArrayList operations;

        private static string ITEM_OPERATIONS = "operations";
		private static string ITEM_PENDING_RESULTS = "pendingResults";
        private static string ITEM_ENTITY_ID = "entityId";

        private int idx = 0;
        // Somewhere to keep the results in the meantime. A result MAY, but prolly
        // actually NOT get added to the operations set until its linked to an intervention or an implant.
        // BUT it is vitally important to keep the results alive, as they can be linked to later
        // as well.

        private ArrayList pendingResults ;

        private int nextGepjId = -1; 
		private int entityId;

		/// <summary>
		/// Starts an empty changeset for one journal. The lists are placed in Items by reference,
		/// so later Adds and Removes show there without copying.
		/// </summary>
		public JournalChangeSet(int entityId)
        {
            EntityId = entityId;
            operations = new ArrayList();
            pendingResults = new ArrayList();
            Items[ITEM_OPERATIONS] = operations;
            Items[ITEM_PENDING_RESULTS] = pendingResults;
            log.Debug("Starting a changeset");
            
        }
        
        // The EntityId is a field identifying the journal this changeset is concerned with.
        private int EntityId
        {
            get
            {
                return entityId;
            }
            set
            {
                entityId = value;
                Items[ITEM_ENTITY_ID] = value;
            }
        }
        

        /// <summary>
        /// Each added operation is stamped with the next index, so the add order becomes the order
        /// of the operations. The index of a removed operation is never reused.
        /// </summary>
        public void Add(BaseJournalOperation op)
        {
            op.Index = getNextIdx();
            operations.Add(op);
            log.Debug("Adding Operation ["+op+" ] as index "+op.Index);
        }
        
        public void Remove(BaseJournalOperation op)
        {
            if (!operations.Contains(op))
            {
                log.Error("Unknown operation requested to be removed : "+op);
                throw new ArgumentException("Unknown operation requested to be removed");
            }
            // Only the first equal occurrence is removed; the indexes of the remaining operations
            // are left unchanged.
            operations.Remove(op);
            log.Debug("Removing Operation "+op+" as index "+op.Index);
        }
        
        public BaseJournalOperation this[int index]
        {
            get { return (BaseJournalOperation)operations[index]; }
            // The setter replaces an operation without assigning it a new index.
            set { operations[index] = value; }
        }



        // To avoid doing lookups in the serverside SequenceNotifier table, we
        // assign negative ids to new gepjs. Will not work for server/asynch.server usage
        // as it will return the same ids within a 0.5 seconds interval. But..
        public int getGepjId()
        {
            int ret = 0;
            lock (this) 
            {
                // The ids handed out run -1, -2, -3 and so on, so they never clash with positive
                // server ids within one changeset. A new changeset starts again at -1.
                ret = nextGepjId--;
            }
            log.Debug("getGepjId returns " + ret);
            return ret;
        }

        private int getNextIdx()
        {
            int ret=0;
            lock (this)
            {
                ret = idx++;
            }
            log.Debug("getNextIdx return "+ret);
            return ret;
        }

        public ArrayList PendingResults
        {
            get
            {
                return this.pendingResults;
            }
        }

        public int Count
        {
            get
            {
                return this.operations.Count;
            }
        }


        public System.Collections.IEnumerator GetEnumerator()
        {
            return operations.GetEnumerator();
        }

        public override DataObject GetNewInstance()
        {
            // The copy gets only the entity id; its operations, pending results and counters start
            // empty.
            return new JournalChangeSet(entityId);
        }


        public override string EntityTag()
        {
            return "journalChangeSet";
        }

        public override string[] KeyTags
        {
            get
            {
                return new string[] { "ID" };
            }
        }

        public override string UniqueKey
        {
            get
            {
                // Every changeset reports the same key "1", and the setter ignores its value.
                return "1";
            }
            set
            {
            }
        }
    }
}
