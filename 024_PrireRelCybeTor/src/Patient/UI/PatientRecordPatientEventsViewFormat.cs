/*
 * Fills one row of a patient record's events list from the PatientEventObject in the row's Tag.
 * Column headers are matched exactly, with case, against the constants, and headers that match
 * none add no cell. Clinics are read once when the format is built, and the event type's text and
 * sort number come from the "patientEventType" keyword each time a row is filled.
 */
using System;
using System.Collections.Generic;

using PrireRel.Controls;
using PrireRel.General;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.Patient.UI
{
    public class PatientRecordPatientEventsViewFormat : ListViewFormat
    {
        private const string COLUMN_HEADER_STATUS = "Status";
        private const string COLUMN_HEADER_TYPE = "Type";
        private const string COLUMN_HEADER_UPDATED_BY = "Opdateret af";
        private const string COLUMN_HEADER_CREATED_DATE = "Oprettet";
        private const string COLUMN_HEADER_UPDATED_DATE = "Ændret";
        private const string COLUMN_HEADER_CLINIC = "Klinik";
        private const string COLUMN_HEADER_PROCESSED = "Afviklet";
        
        /// <summary>
        /// Loaded once in the constructor, so clinics added later show as "Ukendt" in this format.
        /// </summary>
        private PrireRel.Data.DataList Clinics;

        public PatientRecordPatientEventsViewFormat()
        {
            Clinics = DataManagerFactory.ClinicDataManager.GetDataList();
        }
        
        /// <summary>
        /// Returns the last keyword item whose Value equals i as a string. With no match it returns
        /// a new empty KeywordItem, so the cell gets that item's default Text and SortNo.
        /// </summary>
        private KeywordItem getTypeKwI(int i)
        {
            KeywordItem TypeKi = new KeywordItem();
            foreach (KeywordItem ki in DataManagerFactory.KeywordDataManager.GetKeyword("patientEventType").Items)
                if (ki.Value == i.ToString())
                {
                    TypeKi = ki;
                }
            return TypeKi;
        }

        public override void Populate(CleverListViewItem CLVI)
        {
            PatientEventObject pEV = (PatientEventObject)CLVI.Tag;
            List<string> displayItems = new List<string>();
            List<object> sortableItems = new List<object>();

            string currentColumnheaderText = "";
            foreach (System.Windows.Forms.ColumnHeader column in ColumnHeaders)
            {
                currentColumnheaderText = column.Text;

                switch (currentColumnheaderText)
                {
                    case COLUMN_HEADER_STATUS:
                        displayItems.Add(pEV.CurrentStateText);
                        sortableItems.Add(pEV.CurrentStateText);
                        break;
                    // Sorting uses the keyword's SortNo, so the order follows the keyword list
                    // rather than the type text.
                    case COLUMN_HEADER_TYPE:
                        KeywordItem result = getTypeKwI(pEV.Type);
                        displayItems.Add(result.Text);
                        sortableItems.Add(result.SortNo);
                        break;
                    case COLUMN_HEADER_UPDATED_BY:
                        displayItems.Add(pEV.CurrentStateUserName);
                        sortableItems.Add(pEV.CurrentStateUserName);
                        break;
                    case COLUMN_HEADER_UPDATED_DATE:
                        displayItems.Add(pEV.CurrentStateDate.ToString("dd-MM-yyyy HH:mm:ss"));
                        sortableItems.Add(pEV.CurrentStateDate);
                        break;
                    // A missing timestamp shows an empty cell but still adds the nullable value as
                    // the sort key.
                    case COLUMN_HEADER_CREATED_DATE:
                        if (pEV.TimeStamp.HasValue)
                        {
                            displayItems.Add(pEV.TimeStamp.Value.ToString("dd-MM-yyyy HH:mm:ss"));
                        }
                        else
                        {
                            displayItems.Add("");
                        }
                        sortableItems.Add(pEV.TimeStamp);
                        break;
                    case COLUMN_HEADER_CLINIC:
                        string clinicString = "";
                        // Clinics are looked up by ClinicId as a string key; an id not in the list
                        // shows "Ukendt".
                        if (Clinics.ContainsDataObjectWithKey(pEV.ClinicId.ToString()))
                            clinicString = ((Clinic.DL.ClinicObject)Clinics.GetDataObjectByKey(pEV.ClinicId.ToString())).Name;
                        else
                            clinicString = "Ukendt";
                        displayItems.Add(clinicString);
                        sortableItems.Add(clinicString);
                        break;
                    case COLUMN_HEADER_PROCESSED:
                        if (pEV.Archived)
                        {
                            displayItems.Add("Ja");
                        }
                        else
                        {
                            displayItems.Add("Nej");
                        }
                        sortableItems.Add(pEV.Archived);
                        break;
                }
            }

            // The lists are turned into arrays for the row's Populate call.
            CLVI.Populate(displayItems.ToArray(), sortableItems.ToArray());
        }
    }
}
