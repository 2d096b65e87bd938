using System;
using PrireRel.Data;
using System.Windows.Forms;
using System.Collections;
using PrireRel.Data.Filters;

namespace PrireRel.Journal
{
    /// <summary>
    /// Interface to methods that should be used so inputControls can acess standard journal information
    /// </summary>
    public interface IJournalSchemaDataProvider
    {
        #region events
        /// <summary>
        /// Raised when the provider's data is out of sync; the delegate type is defined by
        /// DataManagerSimple.
        /// </summary>
        event DataManagerSimple.DataOutOfSyncEventEventHandler DataOutOfSyncEvent;
        #endregion
 
        #region methods

        /// <summary>
        /// Used to retrieve symbols based on klasstype
        /// </summary>
        /// <param name="KlassType"></param>
        /// <returns></returns>
        JournalSymbolObject[] GetSymbols(string KlassType);

        /// <summary>
        /// Adds JournalEntryObject elements and returns a new array back including their keys in the DB - all under one transaction
        /// </summary>
        /// <param name="AL">Objects that would be added to the DB</param>
        /// <returns>Objects including DB ID's for the recently added objects</returns>
        JournalEntryObject[] AddJournalEntries(JournalEntryObject[] AL);

        /// <summary>
        /// Used to retrive journalEntryobjects for a specific diagnose, excluding the Billing objects (R-objects)
        /// </summary>
        /// <param name="patientId"></param>
        /// <param name="diagId"></param>
        /// <returns></returns>
        JournalEntryObject[] GetJournalEntriesForDiagId(int patientId, int diagId);

        /// <summary>
        /// Same as above - but on the ParentDiagnoseId
        /// </summary>
        /// <param name="PatientId"></param>
        /// <param name="parentDiagId"></param>
        /// <returns></returns>
        JournalEntryObject[] GetJournalEntriesForParentDiagId(int PatientId, int parentDiagId);

        /// <summary>
        /// Called from IL on exams to initially set the diag-status to RU or undersought
        /// </summary>
        /// <param name="JEO">Journalentry to update</param>
        void SetInterventionStatus(JournalEntryObject JEO);
        

        /// <summary>
        /// Looks up a single location by its klassId.
        /// </summary>
        JournalLocationObject GetLocation(string klassId);
        /// <summary>
        /// Looks up a single symbol by its klassId.
        /// </summary>
        JournalSymbolObject GetSymbol(string klassId);
        /// <summary>
        /// Connects a control to this provider so it can use standard journal information.
        /// </summary>
        void SetupInputControl(Control Ctrl);
        /// <summary>
        /// Two overloads set the same new status string, on an ArrayList of entries or on a single
        /// entry.
        /// </summary>
        void ChangeStatusOnDiagnose(ArrayList AL, string NewStatus);
        void ChangeStatusOnDiagnose(JournalEntryObject JEO, string NewStatus);

        /// <summary>
        /// Picks the symbols in AL that belong to KlassGruppeId; AddWildcard decides whether a
        /// wildcard entry is added, and the shorter overload leaves that choice to the
        /// implementation.
        /// </summary>
        JournalSymbolObject[] GetSymbolSubSection(JournalSymbolObject[] AL, string KlassGruppeId, bool AddWildcard);
        JournalSymbolObject[] GetSymbolSubSection(JournalSymbolObject[] AL, string KlassGruppeId);

        /// <summary>
        /// Get a list of symbols that should always be added to the journal
        /// </summary>
        /// <returns>string - ready to parse</returns>
        string GetJournalStandardElements();

        /// <summary>
        /// Used to retrieve the symbolterm, within the journal itself
        /// </summary>
        /// <param name="klassId"></param>
        /// <returns></returns>
        string GetSymbolTerm(string klassId);

        /// <summary>
        /// Method that adds a note on a diagnosis
        /// </summary>
        /// <param name="JEO"></param>
        /// <returns></returns>
        object AddJournalNoteToDiag(JournalEntryObject JEO);

        /// <summary>
        /// Called whenever the visit is closed and a JEO should be invalidated - should only be used on diagnoses
        /// </summary>
        /// <param name="JEO"></param>
        /// <returns></returns>
        object InvalidateGepjId(JournalEntryObject JEO);
                        
        /// <summary>
        /// Gets all patients with data changed after DateTime
        /// </summary>
        /// <param name="UserId">User which entered the changes</param>
        /// <param name="DT">From this datetime</param>
        /// <returns></returns>
        JournalPatientSearchObject[] GetPatientsChanged(int UserId, DateTime DT);

        /// <summary>
        /// Returns the visual status of a patient's journal at the given time.
        /// </summary>
        JournalVisualStatusObject GetJournalVisualStatusObject(int PatientId, DateTime DT);

        /// <summary>
        /// Returns the visual metadata for one class id.
        /// </summary>
        JournalVisualMetaDataObject GetJournalVisualMetaDataObject(string ClassId);

        /// <summary>
        /// The longer overload names the patient, documenter and decider explicitly; both return
        /// the created entries.
        /// </summary>
        JournalEntryObject[] Create(JournalEntryObject[] AL);
        JournalEntryObject[] Create(JournalEntryObject[] AL, int PatientId, int DocumenterId, int DeciderId);
        /// <summary>
        /// Two overloads apply the status already held on the entries, either for a list or for one
        /// entry.
        /// </summary>
        void SetStatus(ArrayList AL);
        void SetStatus(JournalEntryObject JEO);

        /// <summary>
        /// Stores one SCOR registration.
        /// </summary>
        void CreateSCORRegistration(JournalSCORRegistrationObject JSRO);

        /// <summary>
        /// Returns every SCOR registration for the patient.
        /// </summary>
        JournalSCORRegistrationObject[] FindSCORRegistrations(int PatientId);


        /// <summary>
        /// The overloads narrow the result with either a single filter or a list of filters.
        /// </summary>
        JournalEntryObject[] GetData(string Key); //Here on Parent KLassGruppeId
        JournalEntryObject[] GetData(string Key, DataFilter DF); //Here on Parent KLassGruppeId
        JournalEntryObject[] GetData(string Key, DataFilterList DFL); //Here on Parent KLassGruppeId

        #endregion
        /// <summary>
        /// Turns a dentist id into a display name.
        /// </summary>
        string GetDentistName(int DentistId);
        /// <summary>
        /// Turns a dentist id into initials.
        /// </summary>
        string GetDentistInitials(int DentistId);

        /// <summary>
        /// Returns the status history of the given entries.
        /// </summary>
        JournalEntryStatusObject[] GetStatusHistory(JournalEntryObject[] AL);


    }
}
