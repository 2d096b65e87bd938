using System.Data;
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Controls;

namespace PrireRel.Journal
{
    /// <summary>
    /// Raised by a schema when its content changes; the event arguments carry no details of the
    /// change.
    /// </summary>
    public delegate void ContentChangedEventHandler(object Sender, EventArgs e);
    /// <summary>
    /// Passes the text box that should receive the booking details, together with the patient the
    /// booking is for.
    /// </summary>
    public delegate void CreateBookingEventHandler(PrireRel.Controls.TextBox TextBoxBookingDetails, int PatientId);

    /// <summary>
    /// Base interface for a journal plug-in
    /// </summary>
    public interface IJournalSchema
    {
        #region public objects
        /// <summary>
        /// Data to be parsed to the schema when it is opened for editing
        /// </summary>
        List<JournalEntryObject> Data { get; set; }
        #endregion

        #region public properties
        /// <summary>
        /// This need to be public - it marks the schema type to the repository
        /// </summary>
        Type SchemaType { get; }


        /// <summary>
        /// This is the name of the schema in the repository
        /// </summary>
        string Title { get; }


        /// <summary>
        /// The control the host shows for this schema when it is opened.
        /// </summary>
        UserControl Control { get; }

        /// <summary>
        /// ID of the user that documents - i.e. the active dentist in login on the computer
        /// </summary>
        int DocumenterId { set; }

        /// <summary>
        /// ID of the user that decides - could be a supervisor entering data for a student
        /// </summary>
        int DeciderId { set; }

        /// <summary>
        /// Name of the user that documents
        /// </summary>
        string DocumenterName { set; }

        /// <summary>
        /// Name of the user that decides
        /// </summary>
        string DeciderName { set; }

        /// <summary>
        /// This is the METADATA of all EA-Subsections which have data(EAHas == true) for the patient
        /// </summary>
        JournalEntryObject JournalEntryObject { get; }


        /// <summary>
        /// Takes the selected result object plus the full selection and returns the result trees to
        /// keep; the rule for choosing them belongs to each implementation.
        /// </summary>
        List<JournalInterventionResultObject> GetWantedJournalInterventionResultTrees(JournalInterventionResultObject SelectedJournalInterventionResultObject, List<JournalInterventionResultObject> AllSelectedJournalInterventionResultObject);
        #endregion

        #region events
        /// <summary>
        /// The host subscribes to this to learn that the schema's content has changed.
        /// </summary>
        event ContentChangedEventHandler ContentChanged;
        
        /// <summary>
        /// Raised when the schema asks the host to create a booking for a patient.
        /// </summary>
        event CreateBookingEventHandler CreateBooking;
        #endregion

        #region methods
        /// <summary>
        /// Used to parse a data provider to the schema, so it can use standard journal methods and information
        /// </summary>
        /// <param name="provider">IJournalSchemaDataProvider object</param>
        void SetSchemaDataProvider(IJournalSchemaDataProvider provider);

        /// <summary>
        /// Sets the current instance of the JournalEntry that the IJournalSchema should be aware of
        /// </summary>
        /// <param name="JEO"></param>
        void SetInstanceJournalEntry(JournalEntryObject JEO);

        /// <summary>
        /// Method that returns the MetaData of all EA-Subsections
        /// </summary>
        List<JournalInterventionResultObject> GetJournalEntryResultObjects(int InterventionId);

        /// <summary>
        /// Method that takes the JournalEntryResultObjects and updates them..
        /// </summary>
        void SetJournalEntryResultObjects(List<JournalInterventionResultObject> JournalEntryResultObjects);

        /// <summary>
        /// Used in eaSubSectionsGroup  - to get the type of the SchemaDataResultElement - if container null
        /// </summary>
        string GetSkemaTypeName(JournalInterventionResultObject jiro);

        /// <summary>
        /// To ensure there is no memory loss
        /// </summary>
        void Dispose();
        #endregion
    }
}
