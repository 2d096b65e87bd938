/*
 * Keeps an in-memory copy of one patient's journal and records edits to it as operations for the
 * server. The journal holds diagnoses, interventions, materials and results, each with a status
 * history. loadSnapShot fetches the journal and builds the items in dependency order, wiring event
 * handlers onto each collection and status. Edit creates a JournalChangeSet; from then on,
 * collection and status events append create, link, set-status and approve operations to it.
 * Commit sends the changeset as XML, rewrites temporary negative ids with the ids the server
 * returns, leaves edit mode and reloads; Cancel drops the changeset and rolls back uncommitted
 * items and statuses.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Xml;
using PrireRel.Data;
using PrireRel.Journal;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Journal.BM.Backend;
using PrireRel.CybeTor.Journal.BM.Backend.ServerObjects;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.BM.Model.Status;

namespace PrireRel.CybeTor.Journal.BM {
    /// <summary>
    /// Edit mode means exactly that changeset is non-null. Edit, Commit, Cancel, InEditMode and
    /// refresh all lock on this instance. C# locks are re-entrant, so InEditMode can still be read
    /// from code that Commit calls while it holds the lock, such as loadSnapShot.
    /// </summary>
    public class ContinuationBusinessManager {
        /// <summary>
        /// One logger shared by all instances. Many branches test IsDebugEnabled first, so the
        /// item-to-string concatenation is skipped when debug logging is off.
        /// </summary>
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Pending operations for the current edit. It is created in Edit and set back to null by
        /// Commit and Cancel; while it is null, the event handlers only log and queue nothing.
        /// </summary>
        private JournalChangeSet changeset;

        /// <summary>
        /// Every diagnose known to this manager, and the subset that
        /// Filters.ImportedJournalItemsFilter does not flag as imported. Both lists hold the same
        /// objects, so a change to an item shows through either one.
        /// </summary>
        private DiagnoseCollection diagnoses;
        private DiagnoseCollection diagnosesWithoutImported;
        
        /// <summary>
        /// All interventions, and the subset whose items are not flagged as imported;
        /// loadInterventions fills the subset only while it walks an intervention's diagnose links.
        /// </summary>
        private InterventionCollection interventions;
        private InterventionCollection interventionsWithoutImported;

        /// <summary>
        /// Materials have no filtered counterpart; materials enter this list from loadMaterials or
        /// from Intervention_Materials_ItemAdded.
        /// </summary>
        private MaterialCollection materials;

        /// <summary>
        /// Null means the live journal. Any value makes loadSnapShot throw NotSupportedException
        /// and makes Edit throw InvalidOperationException.
        /// </summary>
        DateTime? snapshotDate;

        /// <summary>
        /// All result items, and the subset whose parent intervention is not imported;
        /// Results_ItemAdded fills both, the loaders do not add to them directly.
        /// </summary>
        private ResultCollection results;
        private ResultCollection resultsWithoutImported;

        /// <summary>
        /// Its EntityId keys both the journal fetch and every new JournalChangeSet; the constructor
        /// rejects null.
        /// </summary>
        private PrireRel.Interfaces.IPatient patient;
        
        /// <summary>
        /// Optional factory for typed result items; createResultItem falls back to a plain
        /// ResultItem when it is null or returns null.
        /// </summary>
        private IResultItemFactory resultItemFactory;

        /// <summary>
        /// Maps a diagnose to the GepjId of a parent that was not yet loaded when the child was
        /// built. Rebuilt by every loadDiagnoses and emptied of meaning once
        /// ResolveMissingDiagnoseParents has run.
        /// </summary>
        private Dictionary<DiagnoseItem, int> DiagnoseItemsWithMissingParents;

        /// <summary>
        /// Raised once for each uncommitted item that Cancel removes, so listeners can drop views
        /// of it.
        /// </summary>
        public delegate void TransactionCancelledEventHandler(object sender, TransactionCancelledEventArgs e);
        public event TransactionCancelledEventHandler TransactionCancelled;

        /// <summary>
        /// True from just before the server request until the post-commit reload has finished;
        /// refresh checks it so it does not start a second load in between.
        /// </summary>
        bool _commitInProgress = false;
        public bool CommitInProgress {
            get { return _commitInProgress; }
        }

        /// <summary>
        /// Raised after a non-silent Commit has reloaded, and by the Invalidate methods once the
        /// item has been removed.
        /// </summary>
        public event EventHandler CommitDone;

        /// <summary>
        /// The shorter constructors chain to the three-argument one, passing null for the snapshot
        /// date and/or the factory.
        /// </summary>
        public ContinuationBusinessManager(PrireRel.Interfaces.IPatient _patient, DateTime? _snapshotDate) : this(_patient, _snapshotDate, null) { }

        public ContinuationBusinessManager(PrireRel.Interfaces.IPatient _patient) : this(_patient, null, null) { }

        public ContinuationBusinessManager(PrireRel.Interfaces.IPatient _patient, IResultItemFactory resultItemFactory) : this(_patient, null, resultItemFactory) { }

        /// <summary>
        /// Only sets up empty collections; nothing is fetched until Initialize is called. A null
        /// patient is logged and rejected with InvalidOperationException, because every load and
        /// changeset needs patient.EntityId.
        /// </summary>
        public ContinuationBusinessManager(PrireRel.Interfaces.IPatient _patient, DateTime? _snapshotDate, IResultItemFactory resultItemFactory) {
            if (_patient == null) {
                Exception db = new InvalidOperationException("Patient *must* be set when starting this class");
                log.Error("Patient *must* be set when starting this class",db);
                throw(db);
            }
			
            this.patient = _patient;
            this.snapshotDate = _snapshotDate;

            // Starting with no changeset means the manager starts outside edit mode.
            changeset = null;

            diagnoses = new DiagnoseCollection(null);
            this.diagnosesWithoutImported = new DiagnoseCollection(null);

            interventions = new InterventionCollection(null);
            this.interventionsWithoutImported = new InterventionCollection(null);

            materials = new MaterialCollection(null);

            results = new ResultCollection(null);
            this.resultsWithoutImported = new ResultCollection(null);
            
            this.resultItemFactory = resultItemFactory;

            if (log.IsDebugEnabled) {
                log.Debug("Starting business manager for patient nr " + patient.EntityId + " for snapshot date " + snapshotDate + " with ResultFactory " + this.resultItemFactory);
            }
        }

        /// <summary>
        /// Loads the live journal. It throws NotSupportedException for a manager built with a
        /// snapshot date, since loadSnapShot rejects dated snapshots.
        /// </summary>
        public void Initialize() {
            loadSnapShot();
        }

        private bool deciderEmpty(Object dt) {
            if (dt == null) { return true; }

            DateTime sourceDate;
            sourceDate = (DateTime)dt;
            sourceDate = sourceDate.Date;
            if (sourceDate.Equals((new DateTime(1970, 1, 1)).Date)) { return true; }

            return false;
        }
        /// <summary>
        /// Removes with fresh delegate instances; C# delegate equality compares target and method,
        /// so these match and remove the subscriptions added by attachEventHandlersFromStatus.
        /// </summary>
        private void detachEventHandlersFromStatus(BaseStatusItem bsi) {
            bsi.StatusChanged -= new EventHandler(bsi_StatusChanged);
            bsi.StatusChanging -= new EventHandler(bsi_StatusChanging);
            bsi.StatusApproved -= new EventHandler(bsi_StatusApproved);
        }
        /// <summary>
        /// Each call adds one more subscription. The loaders pair it with a prior detach, so
        /// reloading an item never leaves its status subscribed twice, which would queue each
        /// operation twice.
        /// </summary>
        private void attachEventHandlersFromStatus(BaseStatusItem bsi) {
            bsi.StatusChanged += new EventHandler(bsi_StatusChanged);
            bsi.StatusChanging += new EventHandler(bsi_StatusChanging);
            bsi.StatusApproved += new EventHandler(bsi_StatusApproved);
        }
        /// <summary>
        /// Copies the common fields of a server status onto a status item. Approval is set only
        /// when the server sent an approval date, so an undecided status stays unapproved.
        /// ContextId is the server key that patchupExistingStatus later matches against.
        /// </summary>
        private void loadStatusObject(BaseStatusItem bsi, ServerJournalBaseStatusObject status) {
            bsi.setDocumented(status.Documented, status.DocumentedBy);

            if (status.Approved != null) {
                bsi.setApproved(status.Approved.Value, status.ApprovedBy.Value);
            }
            bsi.Note = status.Note;
            bsi.SKScode = status.SKSCode;
            bsi.ContextId = status.ContextId;
        }

        /// <summary>
        /// Finds a status already in the item's history by ContextId. When found, it only refreshes
        /// the approval, and only if the local status is already approved and the server sent a
        /// date. Returning true tells the caller to skip creating a new status, so repeated loads
        /// do not duplicate history entries.
        /// </summary>
        private bool patchupExistingStatus(JournalBaseItem jbi, ServerJournalBaseStatusObject status) {
            BaseStatusItem existing = jbi.statusHistory.Find(status.ContextId);

            if (existing != null) {
                if (existing.isApproved) {
                    if (status.Approved != null) {
                        existing.setApproved(status.Approved.Value, status.ApprovedBy.Value);
                    }
                }
                return true;
            }

            return false;
        }

        /// <summary>
        /// Builds a diagnose from server data and links its parent if that parent was already
        /// loaded earlier in pjo.Journal; otherwise the link is deferred.
        /// </summary>
        private DiagnoseItem newDiagnoseFromServer(ServerDiagnoseObject sdo) {
            DiagnoseItem di;

            DiagnoseItem parent = null;
            bool addToMissingParents = false;
            if(sdo.ParentDiagnose != null) {
                parent = diagnoses.Find(sdo.ParentDiagnose.Value);
                if (parent == null) {
                    addToMissingParents = true;
                }
            }

            // createDiagnoseItem also adds the item to diagnoses and hooks its events. This runs
            // only from loadSnapShot, which never runs in edit mode, so the server GepjId passed
            // here is kept and not replaced by a changeset id.
            di = this.createDiagnoseItem(sdo.SKSCode, new LocationReference(sdo.AnatomyIds), sdo.GepjId, parent);
            // Example: child 12 appears in the journal before its parent 7. Find(7) misses, so the
            // pair 12→7 is stored here and linked by ResolveMissingDiagnoseParents after the loop.
            if (addToMissingParents) { DiagnoseItemsWithMissingParents.Add(di, sdo.ParentDiagnose.Value); }
            
            if (log.IsDebugEnabled) { log.Debug("Created new diagnose :  [ " + di + "]"); }

            return di;
        }

        /// <summary>
        /// A status with an unknown ContextId becomes a new DiagnoseStatusItem carrying the server
        /// priority and is appended through addStatus; a known one is only patched.
        /// </summary>
        private void loadStatus(DiagnoseItem diagnose, ServerJournalBaseStatusObject status) {
            if (!patchupExistingStatus(diagnose, status)) {
                DiagnoseStatusItem dsi = new DiagnoseStatusItem(diagnose);
                loadStatusObject(dsi, status);

                dsi.Priority = status.Priority;

                diagnose.addStatus(dsi);
            }
        }

        /// <summary>
        /// Walks the journal once and picks out diagnose objects. For each one it reuses or creates
        /// the item, merges its statuses, registers it in both lists, and finally links deferred
        /// parents.
        /// </summary>
        private void loadDiagnoses(PatientJournalObject pjo) {
            // Recreated on every load so that pairs from an earlier load are not resolved again.
            this.DiagnoseItemsWithMissingParents = new Dictionary<DiagnoseItem, int>();
            foreach (ServerJournalBaseObject sjbo in pjo.Journal) {
                if (sjbo is ServerDiagnoseObject) {
                    ServerDiagnoseObject sdo = sjbo as ServerDiagnoseObject;

                    // Reuses an item already loaded under this GepjId, so a reload updates the
                    // existing object rather than building a second one.
                    DiagnoseItem di = this.diagnoses.Find(sdo.GepjId);
                    if (di == null) {
                        di = this.newDiagnoseFromServer(sdo);
                    }

                    // Handlers come off the status that is current now and go back on whichever
                    // status is current after loading, which may be a newly added one.
                    if(di.Status!=null) detachEventHandlersFromStatus(di.Status);

                    foreach (ServerJournalBaseStatusObject ss in sdo.Status) {
                        this.loadStatus(di, ss);
                    }

                    if(di.Status!=null) attachEventHandlersFromStatus(di.Status);
                    else log.Warn("Item " + di + " had no status loaded from server.....Odd.");

                    // New items were already added by createDiagnoseItem, and reused ones were
                    // added on an earlier load, so this check prevents a duplicate entry.
                    if (this.Diagnoses.Find(di.GepjId) == null) {
                        diagnoses.Add(di);
                    }

                    // The filtered list gets the item only once, and only when the import filter
                    // does not flag it.
                    if (diagnosesWithoutImported.Find(di.GepjId) == null && !Filters.ImportedJournalItemsFilter.IsDiagnoseImported(di)) {
                        this.diagnosesWithoutImported.Add(di);
                    }
                }
            }

            // Runs after the loop so that parents appearing later in the journal are found.
            this.ResolveMissingDiagnoseParents();

        }

        /// <summary>
        /// Links each deferred child to its parent by GepjId. A parent that is still missing is
        /// only logged, and the child keeps a null ParentDiagnose.
        /// </summary>
        private void ResolveMissingDiagnoseParents() {
            foreach (KeyValuePair<DiagnoseItem, int> kvp in this.DiagnoseItemsWithMissingParents) {
                DiagnoseItem diag = this.diagnoses.Find(kvp.Value);
                if (diag != null) {
                    kvp.Key.ParentDiagnose = diag;
                } else {
                    log.Error("Odd, diagnose : " + kvp.Key + " listed diagnose " + kvp.Value + " as parent, but it does not exist");
                }
            }

        }

        /// <summary>
        /// Builds an InterventionStatusItem with planning fields. ExpectedDuration becomes 0 when
        /// the server sends none, and the common fields are copied afterwards.
        /// </summary>
        private void loadStatus(InterventionItem intervention, ServerJournalInterventionStatusObject status) {
            if (!patchupExistingStatus(intervention, status)) {
                InterventionStatusItem isi = new InterventionStatusItem(intervention);
                isi.ExpectedDuration = status.ExpectedDuration != null ? status.ExpectedDuration : 0;
                isi.ExpectedStart = status.ExpectedStart;
                isi.Department = status.Department;
                
                isi.Priority = status.Priority;
                
                loadStatusObject(isi, status);
                intervention.addStatus(isi);
            }
        }
        
        /// <summary>
        /// Builds an intervention from server data. createInterventionItem does not add it to
        /// interventions; loadInterventions does that after the statuses are merged. A parent must
        /// appear earlier in the journal: there is no deferred pass as for diagnoses, so a missing
        /// parent is logged and ParentIntervention is set to null.
        /// </summary>
        private InterventionItem newInterventionFromServer(ServerInterventionObject sio) {
            InterventionItem ii = createInterventionItem();
            ii.GepjId = sio.GepjId;
            ii.SKSCode = sio.SKSCode;
            ii.Location = new LocationReference(sio.AnatomyIds);

            if (sio.ParentIntervention != null) {
                InterventionItem ni = this.interventions.Find(sio.ParentIntervention.Value);
                if (ni == null) {
                    log.Error("Odd, intervention " + ii + " listed intervention " + sio.ParentIntervention + " as parent, but it does not exist");
                }
                ii.ParentIntervention = ni;
            }
            if (log.IsDebugEnabled) { log.Debug("Created new intervention : [" + ii + "]"); }

            return ii;
        }
        
        /// <summary>
        /// Must run after loadDiagnoses, because every diagnose id an intervention lists has to
        /// resolve in diagnoses. Like loadDiagnoses, it reuses items by GepjId and merges statuses
        /// rather than duplicating them.
        /// </summary>
        private void loadInterventions(PatientJournalObject pjo) {
            foreach (ServerJournalBaseObject sjbo in pjo.Journal) {
                if (sjbo is ServerInterventionObject) {
                    ServerInterventionObject sio = sjbo as ServerInterventionObject;

                    InterventionItem ii = this.interventions.Find(sio.GepjId);
                    if (ii == null) {
                        ii = this.newInterventionFromServer(sio);
                    }

                    if (ii.Status != null) detachEventHandlersFromStatus(ii.Status);

                    foreach (ServerJournalInterventionStatusObject sjiso in sio.Status) {
                        this.loadStatus(ii, sjiso);
                    }

                    if (ii.Status != null) attachEventHandlersFromStatus(ii.Status);
                    else log.Warn("Item " + ii + " had no status set from server...... Odd");

                    // Needed here because, unlike createDiagnoseItem, createInterventionItem does
                    // not register the new item anywhere.
                    if (this.Interventions.Find(ii.GepjId) == null) {
                        this.interventions.Add(ii);
                    }

                    // Diagnose ids arrive as strings. Int32.Parse throws FormatException on a
                    // non-numeric id, and a diagnose that is not loaded raises ArgumentException;
                    // either one aborts the whole load, leaving the rest of the journal
                    // unprocessed.
                    foreach (String diagnoseId in sio.DiagnoseIds) {
                        int did = Int32.Parse(diagnoseId);
                        DiagnoseItem di = diagnoses.Find(did);
                        if (di == null) {
                            Exception eat = new ArgumentException("Odd, intervention " + ii + " listed diagnose " + diagnoseId + " as associate, but it does not exist");
                            log.Error("Diagnose lookup problem: ", eat);
                            // The diagnose list is dumped only at debug level, to show which ids
                            // were available when the lookup failed.
                            if (log.IsDebugEnabled) {
                                log.Debug("Contents of Diagnoses:  " + Diagnoses.Count + " pcs");
                                log.Debug("============================");
                                int i=1;
                                foreach (DiagnoseItem di2 in Diagnoses) {
                                    log.Debug(i + " : " + di2);
                                    i++;
                                }
                            }
                            throw eat;
                        }
                        // The Contains check keeps repeated loads from linking the same diagnose
                        // to the intervention twice.
                        if (!ii.Diagnoses.Contains(di)) { ii.Diagnoses.Add(di); }
                        if (interventionsWithoutImported.Find(ii.GepjId) == null && !Filters.ImportedJournalItemsFilter.IsInterventionImported(ii)) {
                            this.interventionsWithoutImported.Add(ii);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Result statuses carry only the common fields, so a new one is just copied and appended.
        /// </summary>
        private void loadStatus(ResultItem item, ServerJournalBaseStatusObject status) {
            if (!patchupExistingStatus(item, status)) {
                ResultStatusItem msi = new ResultStatusItem(item);
                loadStatusObject(msi, status);
                item.addStatus(msi);
            }
        }

        /// <summary>
        /// Results hang off an intervention found by InterventionId. If that intervention is
        /// missing, the result is logged and skipped rather than thrown, unlike the material and
        /// intervention links. Existing results are looked up in that intervention's own Results,
        /// not in the manager-wide list.
        /// </summary>
        private void loadResults(PatientJournalObject pjo) {
            foreach (ServerJournalBaseObject sjbo in pjo.Journal) {
                if (sjbo is ServerResultObject) {
                    ServerResultObject sro = sjbo as ServerResultObject;

                    InterventionItem ii = interventions.Find(sro.InterventionId);
                    if (ii == null) {
                        log.Error("Odd, InterventionResult " + sro + " claims to be associated with intervention " + sro.InterventionId + " however, this does not exist");
                    } else {
                        ResultItem ri = ii.Results.Find(sro.InterventionResultId);
                        if (ri == null) {
                            ri = this.createResultItem(sro.SKSCode);
                            // DataNeeded is hooked only when the item is first created, so a
                            // reload does not subscribe it twice.
                            ri.DataNeeded+=new EventHandler(ResultItem_DataNeeded);
                            ri.GepjId = sro.InterventionResultId;
                        }
                        if (ri.Status != null)
                            detachEventHandlersFromStatus(ri.Status);
                        foreach (ServerJournalBaseStatusObject sjiso in sro.Status) {
                            this.loadStatus(ri, sjiso);
                        }
                        if (ri.Status != null)
                            attachEventHandlersFromStatus(ri.Status);
                        else log.Warn("Item " + ri + " had no status set from server. Odd");
                        // Results_ItemAdded, subscribed to each intervention's Results in
                        // createInterventionItem, is what puts the result into results and
                        // resultsWithoutImported; this loader never adds to those lists itself.
                        if (ii.Results.Find(ri.GepjId) == null) {
                            ii.Results.Add(ri);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Same planning fields as intervention statuses, with ExpectedDuration defaulting to 0,
        /// but no priority is copied.
        /// </summary>
        private void loadStatus(MaterialItem item, ServerJournalInterventionStatusObject status) {
            if (!patchupExistingStatus(item, status)) {
                MaterialStatusItem msi = new MaterialStatusItem(item);
                msi.ExpectedDuration = status.ExpectedDuration != null ? status.ExpectedDuration : 0;
                msi.ExpectedStart = status.ExpectedStart;
                msi.Department = status.Department;
                loadStatusObject(msi, status);
                item.addStatus(msi);
            }
        }
        
        /// <summary>
        /// Must run after loadInterventions, because every intervention id a material lists has to
        /// resolve. A missing one throws ArgumentException and aborts the load.
        /// </summary>
        private void loadMaterials(PatientJournalObject pjo) {
            foreach (ServerJournalBaseObject sjbo in pjo.Journal) {
                if (sjbo is ServerMaterialObject) {
                    ServerMaterialObject smo = sjbo as ServerMaterialObject;

                    if (log.IsDebugEnabled) { log.Debug("Reading material from server : " + smo); }

                    MaterialItem mi = this.Materials.Find(smo.GepjId);
                    if (mi == null) {
                        mi = createMaterialItem();
                        mi.GepjId = smo.GepjId;
                        mi.SKSCode = smo.SKSCode;

                        // Dosage is kept only together with a unit code. Example: with UnitSKSCode
                        // null or "", both DrugUnit and DrugMeasure become null, whatever Dosage
                        // held.
                        if (!String.IsNullOrEmpty(smo.UnitSKSCode)) {
                            mi.DrugUnit = smo.UnitSKSCode;
                            mi.DrugMeasure = smo.Dosage;
                        } else {
                            mi.DrugUnit = null;
                            mi.DrugMeasure = null;
                        }

                        // Without anatomy ids the material keeps its default Location.
                        if (sjbo.AnatomyIds != null) {
                            mi.Location = new LocationReference(sjbo.AnatomyIds);
                        }
                        if (log.IsDebugEnabled) { log.Debug("Created new material : [" + mi + "]"); }
                    }

                    if (mi.Status != null)
                        detachEventHandlersFromStatus(mi.Status);

                    foreach (ServerJournalInterventionStatusObject sjiso in smo.Status) {
                        this.loadStatus(mi, sjiso);
                    }

                    if (mi.Status != null)
                        attachEventHandlersFromStatus(mi.Status);
                    else log.Warn("Item " + mi + " had no status set from server...... odd");

                    // createMaterialItem does not register the item, so new materials are added
                    // here after their statuses are loaded.
                    if (this.Materials.Find(mi.GepjId) == null) {
                        this.Materials.Add(mi);
                    }

                    foreach (int iid in smo.InterventionIds) {
                        InterventionItem ii = interventions.Find(iid);
                        if (ii == null) {
                            Exception eat = new ArgumentException("Odd, material " + mi + " listed intervention " + iid + " as associate, but it does not exist");
                            log.Error("Intervention lookup problem: ", eat);
                            if (log.IsDebugEnabled) {
                                log.Debug("Contents of Interventions:  " + interventions.Count + " pcs");
                                log.Debug("============================");
                                int i = 1;
                                foreach (InterventionItem ii2 in interventions) {
                                    log.Debug(i + " : " + ii2);
                                    i++;
                                }
                            }
                            throw eat;
                        }

                        // The Contains check keeps repeated loads from linking the same
                        // intervention twice.
                        if (!mi.Interventions.Contains(ii)) { mi.Interventions.Add(ii); }
                    }
                }
            }
        }

        /// <summary>
        /// Fetches the journal and merges it into the existing collections. A dated snapshot
        /// throws; a missing data manager is fatal; in edit mode the call is ignored; an empty
        /// server answer leaves everything unchanged.
        /// </summary>
        protected void loadSnapShot(bool forceClearCache = false) {
            if (snapshotDate != null) {
                throw new NotSupportedException("Snapshots from before NOW is not supported yet. Sry");
            }

            if (DataManagerFactory.JournalEntryDataManager == null) {
                log.Fatal("DataManagerFactory.journalEntryManager was NULL. Aborting load");
                throw new InvalidProgramException("DataManagerFactory.journalEntryManager was NULL. Aborting load");
            }

			// Returns without loading while a changeset exists. This is why Commit sets changeset
			// to null before its own reload.
			if (this.InEditMode) {
                log.Warn("You cannot reload the continuationbusiness manager while in edit mode. Ignoring..");
                return;
            }

            // forceClearCache is passed through so that refresh can ask the data manager to bypass
            // its cache.
            PatientJournalObject pjo = DataManagerFactory.JournalEntryDataManager.GetPatientJournal(patient.EntityId, snapshotDate, forceClearCache);

            // A null journal is treated as a patient with no entries; the collections are left as
            // they are.
            if (pjo == null) {
                log.Warn("Hmm, server returned no data. Perhaps this is a brand new patient?");
                return;
            }

            // The order is required, because each loader looks up items built by the one before
            // it: interventions need diagnoses, and materials and results need interventions.
            this.loadDiagnoses(pjo);
            this.loadInterventions(pjo);
            this.loadMaterials(pjo);
            this.loadResults(pjo);

        }

        /// <summary>
        /// Reads changeset under the same lock that Edit, Commit and Cancel use to change it.
        /// </summary>
        public bool InEditMode {
            get {
                bool result = false;
                lock (this) {
                    result = (changeset != null);
                }
                return result;
            }
        }

        /// <summary>
        /// Allowed only on the live snapshot, and only once until Commit or Cancel; a second call
        /// throws. It hooks ItemAdded on the three top-level collections so that every later add
        /// queues a create operation. Results get theirs from Results_ItemAdded on each
        /// intervention instead.
        /// </summary>
        public void Edit() {
            if (snapshotDate != null) {
                Exception eat = new InvalidOperationException("You cannot go into edit mode on anything other than the Live snapshot");
                log.Error("You cannot go into edit mode on anything other than the Live snapshot",eat);
                throw (eat);
            }

            lock (this) {
                if (changeset == null) {
                    log.Debug("Entering Edit mode");
                    changeset = new JournalChangeSet(patient.EntityId);
                    diagnoses.ItemAdded += new DiagnoseAdded(diagnoses_ItemAdded);
                    interventions.ItemAdded += new InterventionAdded(interventions_ItemAdded);
                    materials.ItemAdded += new MaterialAdded(materials_ItemAdded);
                } else {
                    Exception eat = new InvalidOperationException("BusinessManager is already in edit mode");
                    log.Error("BusinessManager was already in edit mode ", eat);
                    throw (eat);
                }
            }
        }

        /// <summary>
        /// Serializes the pending changeset into the request document for the server command named
        /// here; Commit sends it.
        /// </summary>
        internal XmlDocument generateChangeRequest() {
            AbstractCommand ac = new AbstractCommand();
            return ac.Build(changeset, "ApplyJournalChanges");
        }

        /// <summary>
        /// Commit the continuation changes to the server. It throws the exception if there is an error during saving
        /// </summary>
        public void Commit() {
            Commit(false);
        }

        /// <summary>
        /// Commit the continuation changes to the server. It throws the exception if there is an error during saving
        /// </summary>
        /// <param name="silent">If true no events is fired</param>
        public void Commit(bool silent) {
            // The whole commit, including the reload and the CommitDone handlers, runs while this
            // instance's lock is held.
            lock (this) {
                if (changeset == null) {
                    Exception eat = new InvalidOperationException("Cannot commit, when not in edit mode");
                    log.Error("Cannot commit, when not in edit mode", eat);
                    throw (eat);
                }

                if (!this.validates()) {
                    Exception eat = new InvalidOperationException("The current structure does not validate.");
                    log.Error("The current structure does not validate.",eat);
                    throw (eat);
                }

                // An empty changeset is only warned about and is still sent.
                if (changeset.Count == 0) {
                    log.Warn("Changeset was empty on call to Commit");
                }

                _commitInProgress = true;
                try {
                    // A null reply counts as a failure and lands in the catch below like any other
                    // exception.
                    XmlDocument xmlResult = PrireRel.Data.Statics.TMCRequest.DoRequest(generateChangeRequest());

                    if (xmlResult == null) {
                        throw new InvalidOperationException("Error saving continuation data to server: " + changeset);
                    }
                    // Remove event handlers
                    log.Debug("Removing eventhandlers");
                    diagnoses.ItemAdded -= new DiagnoseAdded(diagnoses_ItemAdded);
                    interventions.ItemAdded -= new InterventionAdded(interventions_ItemAdded);
                    materials.ItemAdded -= new MaterialAdded(materials_ItemAdded);
                    log.Debug("Clearing changeset");
                    // From here on, the manager is out of edit mode even if the readback below
                    // throws. The reload at the end relies on this.
                    changeset = null;

                    // The server reply is turned into objects, and each one is cast to
                    // BaseJournalOperation by the foreach.
                    DataObject[] dos = DataManagerFactory.JournalEntryDataManager.makeXmlToObjects(xmlResult);

                    if (dos != null) {
                        foreach (BaseJournalOperation bjo in dos) {

                            // GepjId carries the temporary id that was sent, and AssocId the id
                            // assigned by the server. For set-status operations AssocId becomes
                            // the status ContextId; for approve operations it identifies the
                            // stored status in the history.
                            int oldids = bjo.GepjId;
                            int newids = bjo.AssocId;
                            String journalOperation = bjo.GetItemString("journalOperation");

                            if (log.IsDebugEnabled) { log.Debug("Rewriting GEPJ-IDs (" + oldids + "  -> " + newids + " for operation " + journalOperation + ")"); }

                            // Example: a diagnose created in this edit has GepjId -3. The server
                            // answers createDiagnose with GepjId -3 and AssocId 1042, so
                            // diagnoses.Find(-3) returns the item and its GepjId becomes 1042.
                            switch (journalOperation) {
                                case "createDiagnose":
                                    // Only non-positive temporary ids may be translated; a
                                    // positive one would mean the item was already stored.
                                    if (oldids > 0) {
                                        log.Fatal("Key translation from non-negative key : " + oldids + " to " + newids);
                                        throw new InvalidOperationException("Key translation from non-negative key " + oldids + " to " + newids);
                                    }
                                    DiagnoseItem diagnosetoChange = diagnoses.Find(oldids);
                                    if (diagnosetoChange != null) {
                                        log.Debug("Matched diagnose");
                                        diagnosetoChange.GepjId = newids;
                                    } else
                                        throw new ArgumentException("bjo readback (" + bjo + ") failed. unable to resolve ids");
                                    break;
                                case "createIntervention":
                                    if (oldids > 0) {
                                        log.Fatal("Key translation from non-negative key : " + oldids + " to " + newids);
                                        throw new InvalidOperationException("Key translation from non-negative key " + oldids + " to " + newids);
                                    }
                                    InterventionItem interventiontoChange = interventions.Find(oldids);
                                    if (interventiontoChange != null) {
                                        log.Debug("Matched intervention");
                                        interventiontoChange.GepjId = newids;
                                    } else
                                        throw new ArgumentException("bjo readback (" + bjo + ") failed. unable to resolve ids");
                                    break;
                                case "createMaterial":
                                    if (oldids > 0) {
                                        log.Fatal("Key translation from non-negative key : " + oldids + " to " + newids);
                                        throw new InvalidOperationException("Key translation from non-negative key " + oldids + " to " + newids);
                                    }
                                    MaterialItem materialtoChange = materials.Find(oldids);
                                    if (materialtoChange != null) {
                                        log.Debug("Matched material");
                                        materialtoChange.GepjId = newids;
                                    } else
                                        throw new ArgumentException("bjo readback (" + bjo + ") failed. unable to resolve ids");
                                    break;

                                case "createResult":
                                    // New results are looked up in the manager-wide results list
                                    // that Results_ItemAdded fills.
                                    ResultItem ritemtochange = results.Find(oldids);
                                    if (ritemtochange != null) {
                                        log.Debug("Matched result");
                                        ritemtochange.GepjId = newids;
                                    } else
                                        throw new ArgumentException("bjo readback (" + bjo + ") failed. unable to resolve ids");
                                    break;

                                // The item's current status must still be unsaved, meaning a
                                // negative ContextId. The server's documented values replace the
                                // local ones, and its decision is applied only when the local
                                // status is not yet approved. Example: item 51 with status
                                // ContextId -1 and answer AssocId 880 gives Status.ContextId 880.
                                case "setDiagnoseStatus":
                                    DiagnoseItem dstatustochange = diagnoses.Find(oldids);
                                    if (dstatustochange != null) {
                                        log.Debug("Matched diagnose status");
                                        if (dstatustochange.Status.ContextId >= 0) {
                                            throw new ArgumentOutOfRangeException("Cannot change locked status during commit readback " + bjo + " item: " + dstatustochange);
                                        }
                                        dstatustochange.Status.setDocumented((DateTime)((Hashtable)bjo.Items)["documented"], (int)((Hashtable)bjo.Items)["documentedBy"]);

                                        if( ((Hashtable)bjo.Items)["decided"]!=null && !dstatustochange.Status.isApproved) {
                                            dstatustochange.Status.setApproved((DateTime)((Hashtable)bjo.Items)["decided"], (int)((Hashtable)bjo.Items)["decidedBy"]);
                                        }
                                        dstatustochange.Status.ContextId = newids;
                                    } else
                                        throw new ArgumentException("bjo readback (" + bjo + ") failed. unable to resolve ids");
                                    break;

                                case "setInterventionStatus":
                                    // Same readback as setDiagnoseStatus, applied to an
                                    // intervention's current status.
                                    InterventionItem istatustochange = interventions.Find(oldids);
                                    if (istatustochange != null) {
                                        log.Debug("Matched intervention status");
                                        if (istatustochange.Status.ContextId >= 0) {
                                            throw new ArgumentOutOfRangeException("Cannot change locked status during commit readback " + bjo + " item: " + istatustochange);
                                        }
                                        istatustochange.Status.setDocumented((DateTime)((Hashtable)bjo.Items)["documented"], (int)((Hashtable)bjo.Items)["documentedBy"]);

                                        if (((Hashtable)bjo.Items)["decided"] != null && !istatustochange.Status.isApproved) {
                                            istatustochange.Status.setApproved((DateTime)((Hashtable)bjo.Items)["decided"], (int)((Hashtable)bjo.Items)["decidedBy"]);
                                        }
                                        istatustochange.Status.ContextId = newids;
                                    } else
                                        throw new ArgumentException("bjo readback (" + bjo + ") failed. unable to resolve ids");
                                    break;

                                case "setMaterialStatus":
                                    // Same readback as setDiagnoseStatus, applied to a material's
                                    // current status.
                                    MaterialItem mstatustochange = materials.Find(oldids);
                                    if (mstatustochange != null) {
                                        log.Debug("Matched material status");
                                        if (mstatustochange.Status.ContextId >= 0) {
                                            throw new ArgumentOutOfRangeException("Cannot change locked status during commit readback " + bjo + " item: " + mstatustochange);
                                        }
                                        mstatustochange.Status.setDocumented((DateTime)((Hashtable)bjo.Items)["documented"], (int)((Hashtable)bjo.Items)["documentedBy"]);

                                        if (((Hashtable)bjo.Items)["decided"] != null && !mstatustochange.Status.isApproved) {
                                            mstatustochange.Status.setApproved((DateTime)((Hashtable)bjo.Items)["decided"], (int)((Hashtable)bjo.Items)["decidedBy"]);
                                        }
                                        mstatustochange.Status.ContextId = newids;
                                    } else
                                        throw new ArgumentException("bjo readback (" + bjo + ") failed. unable to resolve ids");
                                    break;

                                case "setResultStatus":
                                    // Same readback as setDiagnoseStatus; the result item is
                                    // looked up in the manager-wide results list.
                                    ResultItem rstatustochange = results.Find(oldids);
                                    if (rstatustochange != null) {
                                        log.Debug("Matched result status");
                                        if (rstatustochange.Status.ContextId >= 0) {
                                            throw new ArgumentOutOfRangeException("Cannot change locked status during commit readback " + bjo + " item: " + rstatustochange);
                                        }
                                        rstatustochange.Status.setDocumented((DateTime)((Hashtable)bjo.Items)["documented"], (int)((Hashtable)bjo.Items)["documentedBy"]);

                                        if (((Hashtable)bjo.Items)["decided"] != null && !rstatustochange.Status.isApproved) {
                                            rstatustochange.Status.setApproved((DateTime)((Hashtable)bjo.Items)["decided"], (int)((Hashtable)bjo.Items)["decidedBy"]);
                                        }
                                        rstatustochange.Status.ContextId = newids;
                                    } else
                                        throw new ArgumentException("bjo readback (" + bjo + ") failed. unable to resolve ids");
                                    break;

                                case "approveMaterialStatus":
                                    // newids finds the already stored status in the history by
                                    // ContextId. Only the decided time comes from the server; the
                                    // decider id is kept from the local status.
                                    MaterialItem mApproveitem = materials.Find(oldids);
                                    if (mApproveitem != null) {
                                        log.Debug("Matched material status");

                                        BaseStatusItem msti = mApproveitem.statusHistory.Find(newids);
                                        msti.setApproved((DateTime)((Hashtable)bjo.Items)["decided"],msti.Decided.UserId);
                                    } else
                                        throw new ArgumentException("bjo readback (" + bjo + ") failed. unable to resolve ids");
                                    break;

                                case "approveDiagnoseStatus":
                                    // Same approval readback as for materials, on a diagnose's
                                    // history.
                                    DiagnoseItem dApproveItem = diagnoses.Find(oldids);
                                    if (dApproveItem != null) {
                                        log.Debug("Matched diagnose status");
                                        BaseStatusItem msti = dApproveItem.statusHistory.Find(newids);
                                        msti.setApproved((DateTime)((Hashtable)bjo.Items)["decided"],msti.Decided.UserId);
                                    } else
                                        throw new ArgumentException("bjo readback (" + bjo + ") failed. unable to resolve ids");
                                    break;

                                case "approveInterventionStatus":
                                    // Same approval readback as for materials, on an
                                    // intervention's history.
                                    InterventionItem iApproveItem = interventions.Find(oldids);
                                    if (iApproveItem != null) {
                                        log.Debug("Matched intervention status");
                                        BaseStatusItem msti = iApproveItem.statusHistory.Find(newids);
                                        msti.setApproved((DateTime)((Hashtable)bjo.Items)["decided"],msti.Decided.UserId);
                                    } else
                                        throw new ArgumentException("bjo readback (" + bjo + ") failed. unable to resolve ids");
                                    break;
                                case "approveResultStatus":
                                    // Same approval readback as for materials; the result item
                                    // comes from the manager-wide results list.
                                    ResultItem rApproveItem = results.Find(oldids);
                                    if (rApproveItem != null) {
                                        log.Debug("Matched result status");
                                        BaseStatusItem msti = rApproveItem.statusHistory.Find(newids);
                                        msti.setApproved((DateTime)((Hashtable)bjo.Items)["decided"],msti.Decided.UserId);
                                    } else
                                        throw new ArgumentException("bjo readback (" + bjo + ") failed. unable to resolve ids");
                                    break;

                                default:
                                    // An operation name this switch does not know aborts the
                                    // readback through the catch below.
                                    throw new ArgumentException("Unknown response from server. " + bjo);
                            }
                        }
                    }


                } catch (Exception eat) {
                    // Any failure, including the request itself, clears the in-progress flag and
                    // is rethrown wrapped in JournalCommitException; no reload and no CommitDone
                    // happen then.
                    log.Fatal("Error saving continuation data to server",eat);
                    _commitInProgress = false;
                    throw new JournalCommitException(eat);
                }

                // The reload merges the server's view, including statuses the server has just
                // documented, into the items that were just renumbered.
                log.Debug("All changes committed to server");
                log.Debug("Loading data again");

                // Reload snapshot again here
                this.loadSnapShot();

                // The flag is cleared only after the reload. A silent commit skips CommitDone so
                // that the Invalidate methods can raise it themselves after removing the item.
                _commitInProgress = false;
                if (!silent) {
                    if (CommitDone != null) {
                        CommitDone(this, null);
                    }
                }
                log.Debug("Commit complete");
            }
        }

        /// <summary>
        /// Throws when not in edit mode. Otherwise it leaves edit mode first and unhooks the
        /// collection handlers, so the removals below queue nothing. Then it rolls back each
        /// collection.
        /// </summary>
        public void Cancel() {
            lock (this) {
                if (changeset == null) {
                    Exception eat = new InvalidOperationException("Cannot cancel, when not in edit mode");
                    log.Error("Cannot cancel, when not in edit mode", eat);
                    throw (eat);
                }
                changeset = null;
                diagnoses.ItemAdded -= new DiagnoseAdded(diagnoses_ItemAdded);
                interventions.ItemAdded -= new InterventionAdded(interventions_ItemAdded);
                materials.ItemAdded -= new MaterialAdded(materials_ItemAdded);
                
                results.ItemAdded -= new ResultAdded(Results_ItemAdded);

                // Diagnoses go first, so removing a dead diagnose also clears the new
                // interventions and materials under it before those collections are scanned.
                CancelUncommitedJournalEntries(this.diagnoses);
                CancelUncommitedJournalEntries(this.interventions);
                CancelUncommitedJournalEntries(this.results);
                CancelUncommitedJournalEntries(this.materials);
                
                               
                log.Debug("Transaction was cancelled");
            }
        }

        /// <summary>
        /// Rolls back one collection: items never stored are removed, and stored items with an
        /// unsaved status change get their previous status back.
        /// </summary>
        private void CancelUncommitedJournalEntries(JournalBaseItemCollection colJBI) {
            ArrayList dead = new ArrayList();
            // Walks backwards so that RemoveAt(i) does not shift indexes that are still to be
            // visited.
            for (int i = colJBI.Count - 1; i >= 0; i--) {
                JournalBaseItem jbi = (JournalBaseItem)colJBI[i];
                // A negative GepjId marks an item created in this edit that the server has never
                // seen.
                if (jbi.GepjId < 0) {
                    dead.Add(jbi);
                    if (log.IsDebugEnabled) {
                        log.DebugFormat("Cancelling item insertion {0}", jbi);
                    }
                    // Exceptions from TransactionCancelled subscribers are logged and swallowed,
                    // so one listener cannot stop the rollback.
                    try {
                        OnTransactionCancelled(new TransactionCancelledEventArgs(jbi));
                    } catch(Exception e) {
                        log.Warn("Exception caught during Transaction Cancel. Logged, but consumed to allow CBM to continue its work rather than bringing down the program.", e);
                    }
                    colJBI.RemoveAt(i);
                } else if (jbi.statusHistory[0].ContextId < 0) {
                    if (log.IsDebugEnabled) {
                        log.DebugFormat("Cancelling status change of item {0}", jbi);
                    }
                    // With no copy at index 1 there is nothing to restore, so this is logged
                    // fatally and the method returns.
                    if (jbi.statusHistory.Count < 2) {
                        log.FatalFormat("Hmm, somehow, someone managed to try to cancel a " +
                            "status change on an item that had no previous status. That " +
                            "is very very odd. Item cancelled was {0}", jbi);
                        return;
                    }
                    // The copy at index 1 leaves the history, and copyStatus then works between it
                    // and the live status at index 0. The check after it logs fatally if index 0
                    // still has a negative ContextId, meaning the restore did not take.
                    BaseStatusItem replacement = jbi.statusHistory[1];
                    jbi.statusHistory.RemoveAt(1);
                    replacement.copyStatus(jbi.statusHistory[0]);
                    if (jbi.statusHistory[0].ContextId < 0) {
                        log.FatalFormat("Thats odd, the context Id of the restored status is wrong..", jbi);
                    }
                }

                // Each dead item is unlinked from related items through the matching
                // RemoveAllTraces method. A result is taken out of resultsWithoutImported and out
                // of every intervention's Results.
                foreach (JournalBaseItem j in dead) {
                    if (j is DiagnoseItem) {
                        this.RemoveAllTracesOfDiagnose(j as DiagnoseItem);
                    } else if (j is MaterialItem) {
                        this.RemoveAllTracesOfMaterial(j as MaterialItem);
                    } else if (j is InterventionItem) {
                        this.RemoveAllTracesOfIntervention(j as InterventionItem);
                    } else if (j is ResultItem) {
                        this.resultsWithoutImported.Remove(j);
                        foreach (InterventionItem ii in this.Interventions) {
                            if (ii.Results.Find(j.GepjId) != null) {
                                ii.Results.Remove(j);
                            }
                        }
                    }
                }
            }
        }

        private bool validates() {
            return true;
        }

        /// <summary>
        /// Fires on every add to diagnoses, including the add inside createDiagnoseItem; outside
        /// edit mode, as during loadSnapShot, the add is only logged.
        /// </summary>
        private void diagnoses_ItemAdded(InterventionItem intervention, DiagnoseItem diagnose) {
            if (this.InEditMode) {
                if (log.IsDebugEnabled) {
                    log.Debug("Insert of new diagnose detected. : " + diagnose.ToString());
                }
                changeset.Add(new CreateDiagnoseOperation(diagnose));
            } else {
                log.Debug("Out of EditMode insert of Diagnose detected");
            }
        }

        /// <summary>
        /// Queues the create operation for an intervention entering interventions in edit mode;
        /// during loading it only logs.
        /// </summary>
        private void interventions_ItemAdded(JournalBaseItem baseItem, InterventionItem intervention) {
            if (this.InEditMode) {
                if (log.IsDebugEnabled) {
                    log.Debug("Insert of new intervention detected. : " + intervention.ToString());
                }
                changeset.Add(new CreateInterventionOperation(intervention));
            } else {
                log.Debug("Out of EditMode insert of Intervention detected");
            }
        }

        /// <summary>
        /// Queues the create operation for a material entering materials in edit mode; during
        /// loading it only logs.
        /// </summary>
        private void materials_ItemAdded(InterventionItem intervention, MaterialItem material) {
            if (this.InEditMode) {
                if (log.IsDebugEnabled) {
                    log.Debug("Insert of new material detected. : " + material.ToString());
                }
                changeset.Add(new CreateMaterialOperation(material));
            } else {
                log.Debug("Out of EditMode insert of material detected");
            }
        }

        /// <summary>
        /// Public overloads pass GepjId 0. In edit mode that is replaced by a changeset id; outside
        /// edit mode the item keeps 0.
        /// </summary>
        public DiagnoseItem createDiagnoseItem(String SKSCode, LocationReference Location) {
            return this.createDiagnoseItem(SKSCode, Location, 0, null);
        }

        public DiagnoseItem createDiagnoseItem(String SKSCode, LocationReference Location, DiagnoseItem parentDiagnose) {
            return this.createDiagnoseItem(SKSCode, Location, 0, parentDiagnose);
        }

        /// <summary>
        /// Builds a diagnose, hooks it up and registers it in diagnoses. In edit mode it also gives
        /// the diagnose a first, unsaved status.
        /// </summary>
        protected DiagnoseItem createDiagnoseItem(String SKSCode, LocationReference Location, int GepjId, DiagnoseItem parentDiagnose) {
            DiagnoseItem result = new DiagnoseItem();
            result.SKSCode = SKSCode;
            result.Location = Location;
            result.GepjId = GepjId;
            result.ParentDiagnose = parentDiagnose;

            // In edit mode the first status gets ContextId -1, marking it unsaved, a fixed initial
            // status code, documentation by the current user and approval by the configured
            // approver.
            if (InEditMode) {
                DiagnoseStatusItem dsi = new DiagnoseStatusItem(result);
                dsi.ContextId = -1;
                dsi.SKScode = "TMTABA01";
                dsi.Document(PrireRel.Framework.Statics.TMCUser.UserId);
                dsi.Approve(PrireRel.Framework.Statics.TMCApprover.UserId);
                result.statusHistory.Add(dsi);
                // The temporary id comes from the changeset. Commit rejects translating positive
                // keys and Cancel removes items with a negative GepjId, so this id is expected to
                // be negative.
                result.GepjId = this.changeset.getGepjId();
                log.Debug("New diagnose created in Edit Mode, getting gepjId " + result.GepjId);
                // Subscribed so that later changes to this status queue set-status or approve
                // operations.
                this.attachEventHandlersFromStatus(dsi);
            }
            // Interventions added to this diagnose reach DiagnoseItem_Interventions_ItemAdded,
            // which registers them and queues the link.
            result.Interventions.ItemAdded += new InterventionAdded(DiagnoseItem_Interventions_ItemAdded);

            result.StatusChanged += new EventHandler(diagnose_StatusChanged);

            // Unlike the other create methods, this one registers the item itself; in edit mode
            // that add queues CreateDiagnoseOperation through diagnoses_ItemAdded.
            diagnoses.Add(result);

            return result;
        }
        /// <summary>
        /// Does not register the item: an intervention enters interventions when it is added to a
        /// diagnose or through loadInterventions. In edit mode it gets a changeset id and an
        /// unsaved first status, as in createDiagnoseItem.
        /// </summary>
        public InterventionItem createInterventionItem() {
            InterventionItem result = new InterventionItem();

            if (InEditMode) {
                result.GepjId = this.changeset.getGepjId();
                log.Debug("New intervention created in Edit Mode, getting gepjId " + result.GepjId);

                InterventionStatusItem isi = new InterventionStatusItem(result);
                isi.ContextId = -1;
                isi.SKScode = "TMTABB03";
                isi.Document(PrireRel.Framework.Statics.TMCUser.UserId);
                isi.Approve(PrireRel.Framework.Statics.TMCApprover.UserId);
                result.statusHistory.Add(isi);

                this.attachEventHandlersFromStatus(isi);
            }

            // Materials added to this intervention reach Intervention_Materials_ItemAdded, which
            // registers them and queues the link.
            result.Materials.ItemAdded += new MaterialAdded(Intervention_Materials_ItemAdded);

            result.StatusChanged += new EventHandler(intervention_StatusChanged);

            // This subscription is how results reach results and resultsWithoutImported, and in
            // edit mode how CreateResultOperation gets queued.
            result.Results.ItemAdded += new ResultAdded(Results_ItemAdded);

            return result;
        }

        /// <summary>
        /// Does not register the item: a material enters materials when it is added to an
        /// intervention or through loadMaterials. In edit mode it gets a changeset id and an
        /// unsaved first status.
        /// </summary>
        public MaterialItem createMaterialItem() {
            MaterialItem result = new MaterialItem();

            if (InEditMode) {
                result.GepjId = this.changeset.getGepjId();
                log.Debug("New material created in Edit Mode, getting gepjId " + result.GepjId);

                MaterialStatusItem msi = new MaterialStatusItem(result);
                msi.ContextId = -1;
                msi.SKScode = "TMTABB03";
                msi.Document(PrireRel.Framework.Statics.TMCUser.UserId);
                msi.Approve(PrireRel.Framework.Statics.TMCApprover.UserId);
                result.statusHistory.Add(msi);
                
                this.attachEventHandlersFromStatus(msi);
            }

            result.StatusChanged += new EventHandler(material_StatusChanged);

            return result;
        }

        /// <summary>
        /// Lets the factory build a typed item for the code. A null factory or a null result falls
        /// back to ResultItem, and the code is set in either case. In edit mode the item also gets
        /// a changeset id and an unsaved first status.
        /// </summary>
        public ResultItem createResultItem(String SKSCode) {
            ResultItem result = null;
            if (this.resultItemFactory != null) {
                result = this.resultItemFactory.createResultItem(SKSCode);
               
            }
            if (result==null) {
                result = new ResultItem();
            }
            result.SKSCode = SKSCode;

            if (this.InEditMode) {
                result.GepjId = this.changeset.getGepjId();
                log.Debug("New result item created in edit mode, getting gepjId " + result.GepjId);
                ResultStatusItem rsi = new ResultStatusItem(result);
                rsi.ContextId = -1;
                rsi.SKScode = "TMTABB03";
                rsi.Document(PrireRel.Framework.Statics.TMCUser.UserId);
                rsi.Approve(PrireRel.Framework.Statics.TMCApprover.UserId);
                result.statusHistory.Add(rsi);

                this.attachEventHandlersFromStatus(rsi);
            }

            return result;
        }

        /// <summary>
        /// Null outside edit mode, as is the field it reads.
        /// </summary>
        internal JournalChangeSet ChangeSet {
            get { return this.changeset; }
        }

        /// <summary>
        /// Call only in edit mode; outside it changeset is null.
        /// </summary>
        public int UnittestChangeSetCount {
            get { return this.changeset.Count; }
        }

        /// <summary>
        /// These accessors return the live collections, not copies. In edit mode, adding to
        /// Materials, Interventions or Diagnoses runs the ItemAdded handlers hooked in Edit.
        /// </summary>
        public MaterialCollection Materials {
            get {
                return materials;
            }
        }

        public InterventionCollection Interventions {
            get {
                return interventions;
            }
        }

        public DiagnoseCollection Diagnoses {
            get {
                return diagnoses;
            }
        }

        public DiagnoseCollection DiagnosesWithoutImported {
            get {
                return diagnosesWithoutImported;
            }
        }

        public InterventionCollection InterventionsWithoutImported {
            get {
                return interventionsWithoutImported;
            }
        }

        public ResultCollection ResultsWithoutImported {
            get {
                return resultsWithoutImported;
            }
        }

        public ResultCollection Results {
            get {
                return results;
            }
        }

        /// <summary>
        /// Registers an intervention that was linked to a diagnose. Adding it to interventions
        /// first lets interventions_ItemAdded queue its create operation before the link operation
        /// queued here.
        /// </summary>
        private void DiagnoseItem_Interventions_ItemAdded(JournalBaseItem sender, InterventionItem intervention) {

            if (!interventions.Contains(intervention)) {
                interventions.Add(intervention);
            }
            DiagnoseItem diagnose = (DiagnoseItem)sender;
            if (InEditMode && diagnose != null) {
                changeset.Add(new AddInterventionToDiagnoseOperation(diagnose, intervention));
            }
        }

        /// <summary>
        /// Registers a material that was linked to an intervention. The material is added to
        /// materials before the link is queued, so its create operation comes first.
        /// </summary>
        private void Intervention_Materials_ItemAdded(InterventionItem sender, MaterialItem mi) {
            if (!materials.Contains(mi)) {
                materials.Add(mi);
            }
            if (InEditMode && sender != null) {
                changeset.Add(new AddMaterialtoInterventionOperation(sender, mi));
            }
        }

        private void Internvetion_Diagnoses_ItemAdded(InterventionItem sender, DiagnoseItem diagnose) {
            if (!diagnoses.Contains(diagnose)) {
                diagnoses.Add(diagnose);
            }
            if (InEditMode && sender != null) {
                changeset.Add(new AddInterventionToDiagnoseOperation(diagnose,sender));
            }
        }

        private void Material_Interventions_ItemAdded(JournalBaseItem sender, InterventionItem ii) {
            if (!interventions.Contains(this)) {
                interventions.Add(ii);
            }
            if (InEditMode && sender != null) {
                this.changeset.Add(new AddMaterialtoInterventionOperation(ii, (MaterialItem)sender));
            }
        }

        /// <summary>
        /// Appends an operation and collapses repeats. If the last queued operation has the same
        /// journalOperation and GepjId, it is replaced. Example: two status changes in a row on
        /// item -5 leave one SetInterventionStatusOperation; with another operation queued in
        /// between, both stay.
        /// </summary>
        private void mergeWithTop(BaseJournalOperation op) {
            BaseJournalOperation top = null;
            if (ChangeSet.Count > 0) {
                top = ChangeSet[ChangeSet.Count - 1];

            }
            if (top != null) {
                if (log.IsDebugEnabled) {
                    log.Debug("Top item on commandqueue was : " + top.ToString());
                }
                if (top.journalOperation == op.journalOperation) {
                    if (log.IsDebugEnabled) {
                        log.Debug("Top item had same operation. Check " + op.ToString() + " vs " + top.ToString());
                    }
                    if (top.GepjId == op.GepjId) {
                        if (log.IsDebugEnabled) {
                            log.Debug("Removing top-item on command queue.");
                        }
                        ChangeSet.Remove(top);
                    }
                }
            }
            if (log.IsDebugEnabled) {
                log.Debug("Adding new operation : " + op);
            }
            ChangeSet.Add(op);
        }

        /// <summary>
        /// Removes a material from materials and from every intervention that lists it, then clears
        /// its own links.
        /// </summary>
        internal void RemoveAllTracesOfMaterial(MaterialItem material) {
            this.Materials.Remove(material);
            foreach (object o in material.Interventions) {
                ((InterventionItem)o).Materials.Remove(material);
            }
            material.Interventions.Clear();
        }

        /// <summary>
        /// Removing an intervention cascades: it leaves every diagnose that lists it, and each of
        /// its materials is removed entirely, even if another intervention also uses that material.
        /// </summary>
        internal void RemoveAllTracesOfIntervention(InterventionItem intervention) {
            this.Interventions.Remove(intervention);
            foreach (object o in intervention.Diagnoses) {
                ((DiagnoseItem)o).Interventions.Remove(intervention);
            }

            // A copy is iterated because RemoveAllTracesOfMaterial removes entries from
            // intervention.Materials.
            foreach (MaterialItem mi in new ArrayList(intervention.Materials)) {
                this.RemoveAllTracesOfMaterial(mi);
            }

            intervention.Diagnoses.Clear();
            intervention.Materials.Clear();
        }

        /// <summary>
        /// Removing a diagnose removes all its interventions and, through them, their materials.
        /// </summary>
        internal void RemoveAllTracesOfDiagnose(DiagnoseItem diagnose) {
            this.Diagnoses.Remove(diagnose);

            // A copy is iterated because each removal takes the intervention out of
            // diagnose.Interventions.
            foreach (InterventionItem ji in new ArrayList(diagnose.Interventions)) {
                RemoveAllTracesOfIntervention(ji);
            }
            diagnose.Interventions.Clear();
        }

        public void Invalidate(ResultItem result) {
            if (InEditMode)
                throw new NotSupportedException("BusinessManager must *not* be in edit mode for this operation");

            try {
                log.Error("TODO: Implement Invalidate for ResultItem");
            } catch (Exception eat) {
                log.Fatal("Error during Invalidate of result:" + result, eat);
            }
        }

        public void Invalidate(DiagnoseItem diagnose) {
            if (InEditMode)
                throw new NotSupportedException("BusinessManager must *not* be in edit mode for this operation");

            // Runs a full Edit, Commit cycle of its own; the in-edit check above makes sure no
            // pending changes get mixed in. CommitDone is raised once the item is gone, so lists
            // rebuilt on it leave the item out. Errors are logged and swallowed, so the caller
            // gets no failure signal and the item stays in memory.
            try {
                this.Edit();
                changeset.Add(new InvalidateOperation(diagnose));
                this.Commit(true);

                this.RemoveAllTracesOfDiagnose(diagnose);
                if (CommitDone != null) CommitDone(this, null);
            } catch (Exception eat) {
                log.Fatal("Error during Invalidate of diagnose:" + diagnose, eat);
            }
        }

        /// <summary>
        /// Same Edit, InvalidateOperation and silent Commit cycle as for diagnoses. Removing the
        /// intervention also removes every material linked to it before CommitDone is raised.
        /// Failures are only logged.
        /// </summary>
        public void Invalidate(InterventionItem intervention) {
            if (InEditMode)
                throw new NotSupportedException("BusinessManager must *not* be in edit mode for this operation");
            try {
                this.Edit();
                changeset.Add(new InvalidateOperation(intervention));
                this.Commit(true);

                this.RemoveAllTracesOfIntervention(intervention);
                if (CommitDone != null) CommitDone(this, null);
            } catch (Exception eat) {
                log.Fatal("Error during Invalidate of intervention :" + intervention, eat);
            }
        }

        /// <summary>
        /// Same cycle as for diagnoses; only the material itself and its links are removed.
        /// Failures are only logged.
        /// </summary>
        public void Invalidate(MaterialItem material) {
            if (InEditMode)
                throw new NotSupportedException("BusinessManager must *not* be in edit mode for this operation");
            try {
                this.Edit();
                changeset.Add(new InvalidateOperation(material));
                this.Commit(true);

                this.RemoveAllTracesOfMaterial(material);
                if (CommitDone != null) CommitDone(this, null);
            } catch (Exception eat) {
                log.Fatal("Error during Invalidate of material: " + material, eat);
            }
        }

        /// <summary>
        /// Item-level event hooked in createDiagnoseItem. In edit mode it queues a set-status
        /// operation for the current status through mergeWithTop, so repeated changes to the same
        /// item collapse.
        /// </summary>
        private void diagnose_StatusChanged(object sender, EventArgs e) {
            if (this.InEditMode) {
                DiagnoseItem di = (DiagnoseItem)sender;
                if (log.IsDebugEnabled) {
                    log.Debug("Status changed fired for " + di);
                }
                SetDiagnoseStatusOperation op = new SetDiagnoseStatusOperation(di.Status);

                this.mergeWithTop(op);
            }
        }

        /// <summary>
        /// Intervention counterpart of diagnose_StatusChanged, hooked in createInterventionItem.
        /// </summary>
        private void intervention_StatusChanged(object sender, EventArgs e) {
            if (this.InEditMode) {
                InterventionItem ii = (InterventionItem)sender;
                if (log.IsDebugEnabled) {
                    log.Debug("Status changed fired for " + ii);
                }

                SetInterventionStatusOperation op = new SetInterventionStatusOperation(ii.Status);

                this.mergeWithTop(op);
            }
        }

        private void readBasicStatusData(JournalEntryStatusObject jeso, BaseStatusItem bsi) {
            bsi.SKScode = jeso.StatusArt;
            bsi.setDocumented(jeso.StatusDokumenteret, jeso.StatusDokumenteretAf);

            if (jeso.StatusBesluttetAf != 0) {
                bsi.setApproved(jeso.StatusBesluttet, jeso.StatusBesluttetAf);
            }
            bsi.ContextId = jeso.StatusKontekstId;
        }

        /// <summary>
        /// Returns a new array in history order: index 0 is the current status, as
        /// bsi_StatusChanging and Cancel treat it.
        /// </summary>
        public DiagnoseStatusItem[] GetStatusHistory(DiagnoseItem diagnose) {
            return (DiagnoseStatusItem[])diagnose.statusHistory.ToArray(typeof(DiagnoseStatusItem));
        }

        public InterventionStatusItem[] GetStatusHistory(InterventionItem intervention) {
            return (InterventionStatusItem[])intervention.statusHistory.ToArray(typeof(InterventionStatusItem));
        }

        public MaterialStatusItem[] GetStatusHistory(MaterialItem material) {
            return (MaterialStatusItem[])material.statusHistory.ToArray(typeof(MaterialStatusItem));
        }

        public ResultStatusItem[] GetStatusHistory(ResultItem result) {
            return (ResultStatusItem[])result.statusHistory.ToArray(typeof(ResultStatusItem));
        }

        /// <summary>
        /// Material counterpart of diagnose_StatusChanged, hooked in createMaterialItem.
        /// </summary>
        private void material_StatusChanged(object sender, EventArgs e) {
            if (this.InEditMode) {
                MaterialItem mi = (MaterialItem)sender;
                if (log.IsDebugEnabled) {
                    log.Debug("Status changed fired for " + mi);
                }

                SetMaterialStatusOperation op = new SetMaterialStatusOperation(mi.Status);

                this.mergeWithTop(op);
            }
        }

        /// <summary>
        /// Fetches a result's full data on demand, keyed by its GepjId. Only the first tree
        /// returned is kept; an empty list leaves JournalInterventionResult unchanged.
        /// </summary>
        private void ResultItem_DataNeeded(object sender, EventArgs e) {
            ResultItem ri = (ResultItem)sender;
            PrireRel.Journal.JournalInterventionResultObject jo = new PrireRel.Journal.JournalInterventionResultObject();
            jo.InterventionResultId = ri.GepjId;

            List<JournalInterventionResultObject> lstResult=DataManagerFactory.JournalInterventionResultManager.GetFullResultTree(jo);
            if (lstResult.Count > 0) { ri.JournalInterventionResult = lstResult[0]; }

        }

        /// <summary>
        /// Runs for every result added to an intervention's Results. It stamps the parent
        /// intervention's GepjId onto the result data, queues the create operation in edit mode,
        /// and registers the result in both result lists.
        /// </summary>
        private void Results_ItemAdded(InterventionItem sender, ResultItem resultitem) {
            if (resultitem.JournalInterventionResult != null) {
                resultitem.JournalInterventionResult.InterventionId = sender.GepjId;
            }
            if (this.InEditMode) {
                if (log.IsDebugEnabled) {
                    log.Debug("Adding resultitem (" + resultitem + ") to changeset   for intervention " + sender);
                }
                changeset.Add(new CreateResultOperation(resultitem));
                // The result data travels in the changeset's PendingResults list alongside the
                // operation, and may be null if no data was loaded.
                changeset.PendingResults.Add(resultitem.JournalInterventionResult);
            }

            if (!results.Contains(resultitem)) {
                this.results.Add(resultitem);
            }

            // Whether the result counts as imported depends on its parent intervention, not on the
            // result item itself.
            if (!this.resultsWithoutImported.Contains(resultitem) && !Filters.ImportedJournalItemsFilter.IsInterventionImported(sender)) {
                this.resultsWithoutImported.Add(resultitem);
            }
        }

        /// <summary>
        /// Writes the pending operations at warning level; call it only in edit mode, since
        /// changeset is null otherwise.
        /// </summary>
        public void dumpChangeLog() {
            log.Warn("CONTENTS OF CHANGELOG");
            log.Warn("----------------------");
            foreach (BaseJournalOperation bjo in changeset) {
                log.Warn("  " + bjo);
            }
            log.Warn("======================");
        }

        /// <summary>
        /// Runs before a status changes. Only the current status may change, and the first change
        /// to a stored status turns it into a new, unsaved status while keeping a copy of the old
        /// one. Outside edit mode nothing happens.
        /// </summary>
        private void bsi_StatusChanging(object sender, EventArgs e) {
            if (!this.InEditMode) { return; }

            BaseStatusItem bsi = sender as BaseStatusItem;

            /* Sanity check */
            if (bsi.ContextId > 0 && bsi != bsi.Item.statusHistory[0]) {
                throw new ArgumentOutOfRangeException("Attempt to change locked status item detected." + bsi + " on item " + bsi.Item);

            }

            BaseStatusItem bsiToRemove = null;

            // The unsubscribe means later changes to this same status in this edit add no more
            // copies; its ContextId is also negative from here on.
            if (bsi.ContextId > 0) {
                bsiToRemove = bsi.newCopy(); /* This is necessary to be able to cancel the transaction again */
                bsi.StatusChanging -= new EventHandler(this.bsi_StatusChanging);

                bsi.ContextId = -1; /* context Id is invalid elsewise */
                bsi.Note = null;    /* 'troll' extra memo */
                /* clear decided */
                bsi.ClearDecided();

                /* default values when making a new status on the item*/
                bsi.setDocumented(System.DateTime.Now, PrireRel.Framework.Statics.TMCUser.UserId);
                bsi.Approve(PrireRel.Framework.Statics.TMCApprover.UserId);
                // Example: a history of [stored 880, stored 700] becomes [live -1, copy of 880,
                // 700], which is the layout Cancel restores from.
                bsi.Item.statusHistory.Insert(1, bsiToRemove); /* Make sure the recently inserted object goes into place */
            }

        }
        /// <summary>
        /// Runs after a status changed. A positive ContextId means a stored status was changed
        /// without going through bsi_StatusChanging, so it is rejected; otherwise the item type
        /// picks the set-status operation.
        /// </summary>
        private void bsi_StatusChanged(object sender, EventArgs e) {
            if (!this.InEditMode) { return; }

            BaseStatusItem bsi = sender as BaseStatusItem;
            /* Sanity check */
            if (bsi.ContextId > 0) {
                throw new ArgumentOutOfRangeException("Change to locked status item detected." + bsi + " on item " + bsi.Item);
            }


            if (bsi.Item is DiagnoseItem) {
                this.mergeWithTop(new SetDiagnoseStatusOperation(sender as DiagnoseStatusItem));
            } else if (bsi.Item is InterventionItem) {
                this.mergeWithTop(new SetInterventionStatusOperation(sender as InterventionStatusItem));
            } else if (bsi.Item is MaterialItem) {
                this.mergeWithTop(new SetMaterialStatusOperation(sender as MaterialStatusItem));
            } else if (bsi.Item is ResultItem) {
                this.mergeWithTop(new SetResultStatusOperation(sender as ResultStatusItem));
            }
        }

        /// <summary>
        /// Approval of a stored status queues its own approve operation, unmerged; approval outside
        /// edit mode is only logged.
        /// </summary>
        private void bsi_StatusApproved(object sender, EventArgs e) {
            BaseStatusItem bsi = sender as BaseStatusItem;

            if (!this.InEditMode) {
                log.Warn("Status was approved outside an Edit context: " + bsi);
                if (bsi != null) log.Warn(" for item :" + bsi.Item);

                return;
            }

            // An unsaved status has no server record to approve yet, so the approval is folded
            // into its set-status operation instead.
            if (bsi.ContextId <= 0) {
                log.Debug("Status.approve was done on new item. We forward to status_changed...");
                this.bsi_StatusChanged(sender, e);
                return;
            }

            if (bsi.Item is DiagnoseItem) {
                this.changeset.Add(new ApproveDiagnoseStatusOperation(bsi));
            } else if (bsi.Item is InterventionItem) {
                this.changeset.Add(new ApproveInterventionStatusOperation(bsi));
            } else if (bsi.Item is MaterialItem) {
                this.changeset.Add(new ApproveMaterialStatusOperation(bsi));
            } else if (bsi.Item is ResultItem) {
                this.changeset.Add(new ApproveResultStatusOperation(bsi));
            }
        }
        
        
        /// <summary>
        /// Reloads only when no commit is running and no edit is open. The flag matters for calls
        /// made on the committing thread itself, which re-enter the lock.
        /// </summary>
        public void refresh(bool forceClearCache = false) {
            lock (this) {
                if (!_commitInProgress && !InEditMode) {
                    loadSnapShot(forceClearCache);
                }
            }
        }

        /// <summary>
        /// Raises TransactionCancelled only when there are subscribers; Cancel catches and logs
        /// anything a subscriber throws.
        /// </summary>
        private void OnTransactionCancelled(TransactionCancelledEventArgs e) {
            if (TransactionCancelled != null) {
                TransactionCancelled(this, e);
            }
        }

    }
}
