/*
 * Manages continuation lines for one entity id. It reads that entity's journal entries and wraps
 * as ContinuationItem those whose diagnosis class maps to a continuation category. New entries and
 * status changes are written through the shared journal entry manager, and DataChanged is raised
 * when that manager reports the entity out of sync. Items passed to the status methods and to
 * update must come from getContinuationLines, since only those hold the journal entry they were
 * read from.
 */
using log4net;
using System;
using System.Collections.Generic;
using System.Linq;
using PrireRel.Data;
using static PrireRel.Framework.Statics;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Person.DL;

namespace PrireRel.ObdeRa.Journal.BM
{
  public class ContinuationBusinessManager
  {
    private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

    /// <summary>
    /// Set once in the constructor; it is both the journal lookup key and the PatientId on new
    /// entries.
    /// </summary>
    private int entityId = -1;

    public ContinuationBusinessManager(int _entityId)
    {
      entityId = _entityId;
      // The shared journal manager holds this instance only weakly; once the instance is collected
      // the handler removes itself on its next call.
      WeakReference weakSelf = new WeakReference(this);
      PrireRel.Data.DataManagerSimple.DataOutOfSyncEventEventHandler handler = null;
      // handler is declared null first so the delegate can refer to itself when it unsubscribes.
      handler = delegate(string key)
      {
        ContinuationBusinessManager target = weakSelf.Target as ContinuationBusinessManager;
        if (target != null)
          target.journalEntryManager_DataOutOfSyncEvent(key);
        else
          DataManagerFactory.journalEntryManager.DataOutOfSyncEvent -= handler;
      };
      DataManagerFactory.journalEntryManager.DataOutOfSyncEvent += handler;
    }

    public event EventHandler DataChanged;

    public List<ContinuationItem> getContinuationLines()
    { 

      List<ContinuationItem> result = new List<ContinuationItem>();

      var jeos = DataManagerFactory.journalEntryManager.GetData(entityId.ToString());
      // A fresh ContinuationItem decides membership for each entry; entries whose diagnosis class
      // has no category mapping are skipped.
      foreach (JournalEntryObject jeo in jeos)
      {
        ContinuationItem item = new ContinuationItem();
        if (item.isContinuationJeo(jeo))
        {
          item.setFromJournalEntryObject(jeo);
          result.Add(item);
        }
      }
      return result;
    }

    public void add(ContinuationItem continuationItem)
    {
      internalAdd(continuationItem, null);
    }

    public void add(ContinuationItem continuationItem, DateTime dt)
    { 
      internalAdd(continuationItem, dt);
    }

    public void AddJournalNoteToDiagnose(JournalEntryObject jeo)
    {
      DataManagerFactory.journalEntryManager.AddJournalNoteToDiag(jeo);
    }

    private void internalAdd(ContinuationItem continuationItem, DateTime? dt)
    {
      List<JournalEntryObject> entries = new List<JournalEntryObject>();
      JournalEntryObject jeo = continuationItem.getAsJournalEntryObject();
      jeo.PatientId = entityId;

      // With no date, the four status dates stay as getAsJournalEntryObject left them, which is
      // unset. With a date, all four get the same value.
      if(dt != null)
      {
        jeo.DiagnosisStatusDecided = dt;
        jeo.DiagnosisStatusDocumented = dt;
        jeo.InterventionStatusDecided = dt;
        jeo.InterventionStatusDocumented = dt;
      }

      entries.Add(jeo);
      log.Debug("AddJournalEntries begin");
      DataManagerFactory.journalEntryManager.AddJournalEntries(entries.ToArray());
      log.Debug("AddJournalEntries end");
    }

    public void SetDiagnoseStatus(ContinuationItem continuationItem, DiagnoseStatus newStatus)
    {
      JournalEntryObject jeo = continuationItem.getInstanceJeo();

      DataManagerFactory.journalEntryManager.ChangeStatusOnDiagnose(jeo, newStatus.SKSCode);
    }

    public void SetInterventionStatus(ContinuationItem continuationItem, InterventionStatus newStatus)
    {
      // Builds a new entry rather than changing the old one. It copies the keys that identify the
      // intervention and stamps the current time, the current user and the new status.
      JournalEntryObject oldJeo = continuationItem.getInstanceJeo();
      JournalEntryObject jeo = new JournalEntryObject();
      jeo.DiagnosisParentDiagnose = oldJeo.DiagnosisParentDiagnose;
      jeo.InterventionClassId = oldJeo.InterventionClassId;
      jeo.InterventionGepjId = oldJeo.InterventionGepjId;
      jeo.InterventionStatusDocumented = System.DateTime.Now; 
      jeo.InterventionStatusDocumentedBy = TMCUser.UserId;
      jeo.PatientId = oldJeo.PatientId;
      jeo.InterventionStatusClassId = newStatus.SKSCode;

      DataManagerFactory.journalEntryManager.SetStatus(jeo);
    }


    public void SetDiagnoseAndInterventionStatus(ContinuationItem continuationItem, DiagnoseStatus diagnoseStatus, InterventionStatus interventionStatus)
    {
      JournalEntryObject jeo = continuationItem.getInstanceJeo();

      JournalUtils.ChangeStatusOnDiagnoseAndIntervention(jeo, diagnoseStatus.SKSCode, interventionStatus.SKSCode);
    
    }


    public void update(ContinuationItem continuationItem)
    {
      // The old line is marked REPLACED before the copy is added. The copy keeps text, category
      // and type, but not rich text, creator or date.
      SetDiagnoseStatus(continuationItem, DiagnoseStatus.REPLACED);

      ContinuationItem newItem = new ContinuationItem();
      newItem.Text = continuationItem.Text;
      newItem.ContinuationCategory = continuationItem.ContinuationCategory;
      newItem.ContinuationType = continuationItem.ContinuationType;

      add(newItem);
    }

    void journalEntryManager_DataOutOfSyncEvent(string Key)
    {
      // Key must be numeric, since Int32.Parse throws otherwise; events for other entity ids are
      // ignored.
      int eId = Int32.Parse(Key);
      if (eId == entityId)
      {
        if (DataChanged != null)
        {
          DataChanged.Invoke(this, null);
        }
      }
    }

    public bool IsObservation()
    {

      // Returns true as soon as any line is an Observation whose diagnosis status is COMPLETED.
      // The lines are re-read from the manager on each call.
      foreach (var jeo in getContinuationLines())
      {
        if (jeo.getInstanceJeo().InterventionClassId == ContinuationItem.continuationTypeToInterventionId(enumContinuationType.Observation)
            && jeo.getInstanceJeo().DiagnosisStatusClassId == DiagnoseStatus.COMPLETED.SKSCode)
        {
          return true;
        }
      }
      return false;
    }

  }
}
