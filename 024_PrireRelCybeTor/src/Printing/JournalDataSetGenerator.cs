/*
 * Builds the data sets that a patient's journal is printed from. The current entry points only
 * create a JournalDataSet or hand filling to its Fill method. The older paths fill eight named
 * tables directly, in this order: the current user, the patient's clinic, each diagnosis and
 * intervention that passes the filter, the status history entries of those diagnoses and
 * interventions, journal-entry rows linking diagnoses to interventions, and one patient row. The
 * tables are not linked by relations; rows refer to each other only through matching GepjId
 * values. Department codes are turned into clinic short names through the clinic data manager.
 */
using System;
using System.Data;
using PrireRel.Interfaces;
using static PrireRel.Framework.Statics;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.BM.Model.Status;

namespace PrireRel.CybeTor.Printing
{
    /// <summary>
    /// Denne klasse genererer et dataset indeholdende alle felter fra journalen, til brug i udskrift
    /// </summary>
    public class JournalDataSetGenerator
    {
        /// <summary>
        /// Genererer et dataset indeholdende de enkelte tabeller, som skal indgå i udskriften
        /// </summary>
        /// <returns>Dataset</returns>
        public static DataSet CreateDataSet()
        {
            // Returns an empty JournalDataSet that the caller fills. CreateAndPopulateDataSetOld
            // also uses this set and expects it to contain tables with the names used in
            // CreateDataSetOld, because it looks them up by name.
            return new JournalDataSet();
        }

        /// <summary>
        /// Defines the untyped schema by hand: eight tables with their columns, but no rows, keys
        /// or relations. A status row belongs to a diagnosis or intervention only because it
        /// carries the same GepjId value.
        /// </summary>
        public static DataSet CreateDataSetOld()
        {
            DataSet result = new DataSet("PatientJournalDataSet");

            #region Definer datastruktur for clinic
            //Opretter datatabellen clinic
            DataTable clinic = new DataTable("clinic");

            //Opretter rækkerne i tabellen clinic
            clinic.Columns.Add("name", typeof(string));
            #endregion Definer datastruktur for clinic

            #region Definer datastruktur for diagnose
            //Opretter datatabellen diagnose
            DataTable diagnose = new DataTable("diagnose");

            //Opretter rækkerne i tabellen diagnose
            diagnose.Columns.Add("diagGepjId", typeof(string));
            // diagLokation is filled from either the FDIText or the Text of the location,
            // depending on the FDImode flag given when filling.
            diagnose.Columns.Add("diagLokation", typeof(string));
            diagnose.Columns.Add("diagBegreb", typeof(string));
            #endregion Definer datastruktur for diagnose

            #region Definer datastruktur for diagnoseStatus
            //Opretter datatabellen diagnoseStatus
            DataTable diagnoseStatus = new DataTable("diagnoseStatus");

            //Opretter rækkerne i tabellen diagnoseStatus

            diagnoseStatus.Columns.Add("diagnoseId", typeof(string));
            diagnoseStatus.Columns.Add("kontekstId", typeof(string));
            diagnoseStatus.Columns.Add("diagnoseStatusText", typeof(string));
            diagnoseStatus.Columns.Add("diagnoseStatusDocumentedBy", typeof(string));
            // The date columns are typed DateTime. The DecidedBy and DecidedDate columns stay
            // empty for status entries that are not approved.
            diagnoseStatus.Columns.Add("diagnoseStatusDocumentedDate", typeof(DateTime));
            diagnoseStatus.Columns.Add("diagnoseStatusDecidedBy", typeof(string));
            diagnoseStatus.Columns.Add("diagnoseStatusDecidedDate", typeof(DateTime));
            diagnoseStatus.Columns.Add("note", typeof(string));
            #endregion Definer datastruktur for diagnoseStatus

            #region Definer datastruktur for intervention
            //Opretter datatabellen intervention
            DataTable intervention = new DataTable("intervention");

            //Opretter rækkerne i tabellen intervention
            intervention.Columns.Add("interventGepjId", typeof(string));
            intervention.Columns.Add("interventBegreb", typeof(string));
            intervention.Columns.Add("interventLokation", typeof(string));
            intervention.Columns.Add("materialList", typeof(string));
            #endregion Definer datastruktur for intervention

            #region Definer datastruktur for interventionStatus
            //Opretter datatabellen interventionStatus
            DataTable interventionStatus = new DataTable("interventionStatus");

            //Opretter rækkerne i tabellen interventionStatus

            interventionStatus.Columns.Add("interventionId", typeof(string));
            interventionStatus.Columns.Add("kontekstId", typeof(int));
            interventionStatus.Columns.Add("interventionStatusText", typeof(string));
            interventionStatus.Columns.Add("interventionStatusDocumentedBy", typeof(string));
            interventionStatus.Columns.Add("interventionStatusDocumentedDate", typeof(DateTime));
            interventionStatus.Columns.Add("interventionStatusDecidedBy", typeof(string));
            interventionStatus.Columns.Add("interventionStatusDecidedDate", typeof(DateTime));
            interventionStatus.Columns.Add("note", typeof(string));
            // expectedStart and expectedDuration are string columns. The filling code converts the
            // nullable values with Convert.ToString and leaves the cell empty when there is no
            // value.
            interventionStatus.Columns.Add("expectedStart", typeof(string));
            interventionStatus.Columns.Add("expectedDuration", typeof(string));
            // department receives a clinic short name, not the numeric department code.
            interventionStatus.Columns.Add("department", typeof(string));
            #endregion Definer datastruktur for interventionStatus

            #region Definer datastruktur for journalEntry
            //Opretter datatabellen journalEntry
            DataTable journalEntry = new DataTable("journalEntry");

            //Opretter rækkerne i tabellen journalEntry
            journalEntry.Columns.Add("DiagnoseId", typeof(string));
            // Holds one row per diagnosis and linked intervention, or a single row without an
            // intervention for a diagnosis that has none.
            journalEntry.Columns.Add("InterventionId", typeof(string));
            journalEntry.Columns.Add("Note", typeof(string));
            #endregion Definer datastruktur for journalEntry

            #region Definer datastruktur for patient
            //Opretter datatabellen patient
            DataTable patient = new DataTable("patient");

            //Opretter rækkerne i tabellen patient
            patient.Columns.Add("patientId", typeof(string));
            patient.Columns.Add("firstName", typeof(string));
            patient.Columns.Add("lastName", typeof(string));
            #endregion Definer datastruktur for patient

            #region definer datastructure for currentUser
            // Gets a single row with the name of the logged-in user when filled.
            DataTable currentUser = new DataTable("currentUser");

            currentUser.Columns.Add("currentUser", typeof(string));
            #endregion

            //Tilføjer datatabellerne til datasættet
            result.Tables.Add(clinic);
            // Tables are added only after all their columns exist. This order is the index order
            // in result.Tables, but the filling code finds each table by name, not by index.
            result.Tables.Add(diagnose);
            result.Tables.Add(diagnoseStatus);
            result.Tables.Add(intervention);
            result.Tables.Add(interventionStatus);
            result.Tables.Add(journalEntry);
            result.Tables.Add(patient);
            result.Tables.Add(currentUser);
            return result;
        }

        /// <summary>
        /// Genererer, udfylder og returnerer et dataset med udskriftsdata
        /// </summary>
        /// <param name="myPatient">Patient</param>
        /// <param name="FDImode">Boolean der beskriver om der skal printes med FDI eller Tand</param>
        /// <returns>Dataset</returns>
        public static DataSet CreateAndPopulateDataSet(IPatient myPatient, bool FDImode,
            IJournalItemFilter filterClass)
        {
            // The patient, the location mode and the filter are passed on to JournalDataSet.Fill
            // unchanged.
            var dataSet = new JournalDataSet();
            dataSet.Fill(myPatient, FDImode, filterClass);
            return dataSet;
        }

        /// <summary>
        /// Fills the tables one kind at a time from the patient's continuation business manager.
        /// The diagnoses and interventions are enumerated again in each pass, and each pass applies
        /// the filter on its own.
        /// </summary>
        public static DataSet CreateAndPopulateDataSetOld(IPatient myPatient, bool FDImode,
            IJournalItemFilter filterClass)
        {
            IJournalItemFilter loop = filterClass;
            // Clear removes any rows but keeps the schema, so filling starts from empty tables.
            // IndexOf returns -1 for a missing name, and indexing with -1 throws, so every table
            // name looked up below must exist in the set that CreateDataSet returns.
            DataSet result = CreateDataSet();
            //Tømmer datasættet
            result.Clear();

            //Henter de enkelte tabeller fra datasættet
            DataTable clinic = result.Tables[result.Tables.IndexOf("clinic")];
            DataTable diagnose = result.Tables[result.Tables.IndexOf("diagnose")];
            DataTable diagnoseStatus = result.Tables[result.Tables.IndexOf("diagnoseStatus")];
            DataTable intervention = result.Tables[result.Tables.IndexOf("intervention")];
            DataTable interventionStatus = result.Tables[result.Tables.IndexOf("interventionStatus")];
            DataTable journalEntry = result.Tables[result.Tables.IndexOf("journalEntry")];
            DataTable patient = result.Tables[result.Tables.IndexOf("patient")];
            DataTable currentUser = result.Tables[result.Tables.IndexOf("currentUser")];

            DataRow tempCurrentUser = currentUser.NewRow();
            // The name is read from the framework's static CurrentUser at the moment of the call.
            tempCurrentUser["currentUser"] = PrireRel.Framework.Statics.CurrentUser.Name;
            currentUser.Rows.Add(tempCurrentUser);

            // This manager supplies the Diagnoses and Interventions collections that every loop
            // below reads.
            ContinuationBusinessManager myContBusManager = BusinessManagers.continuationBusinessManager(myPatient);

            #region Re-arrangering i Klinik Liste

            //Til sidst i listen skal patientens egen klinik bruges
            DataRow ExistingClinic = clinic.NewRow();
            // Only one clinic row is written: the short name of the patient's own clinic, or null
            // when ClinicId is null or no clinic is found.
            ExistingClinic["name"] = GetDepartmentName(myPatient.ClinicId);
            clinic.Rows.Add(ExistingClinic);

            #endregion

            #region Global Værdier

            /* Denne string indeholder den resulterende streng med materialerne for en intervention
             */
            string materialList;

            #endregion Global Værdier

            // Each diagnosis that passes the filter gets exactly one row. Diagnoses the filter
            // rejects are skipped here and again in every later pass.
            foreach (DiagnoseItem currentDiagnose in myContBusManager.Diagnoses)
            {
                if (!loop.IsIncluded(currentDiagnose))
                    continue;

                DataRow NewRow = diagnose.NewRow();
                NewRow["diagGepjId"] = currentDiagnose.GepjId;
                if (FDImode)
                    NewRow["diagLokation"] = currentDiagnose.Location.FDIText;
                else
                    NewRow["diagLokation"] = currentDiagnose.Location.Text;
                NewRow["diagBegreb"] = currentDiagnose.Term;
                diagnose.Rows.Add(NewRow);
            }
            materialList = "";
            foreach (InterventionItem currentIntervention in myContBusManager.Interventions)
            {
                if (!loop.IsIncluded(currentIntervention))
                    continue;

                DataRow NewRow = intervention.NewRow();
                NewRow["interventGepjId"] = currentIntervention.GepjId;
                NewRow["interventBegreb"] = currentIntervention.Term;
                if (FDImode)
                    NewRow["interventLokation"] = currentIntervention.Location.FDIText;
                else
                    NewRow["interventLokation"] = currentIntervention.Location.Text;
                // The list is reset for each intervention so that terms do not carry over. For
                // example, materials with terms A, B and C give "A,B,C", and an intervention
                // without materials gets an empty string.
                materialList = "";
                foreach (MaterialItem material in currentIntervention.Materials)
                {
                    // A comma goes before every term except the first, and the first is recognised
                    // by the string still being empty.
                    if (materialList != "")
                        materialList += ",";
                    materialList += material.Term;
                }
                NewRow["materialList"] = materialList;
                intervention.Rows.Add(NewRow);
            }

            // A second pass over the same filtered interventions writes one row per status history
            // entry. Each row is tagged with the intervention's GepjId, so it can be matched to
            // its row in the intervention table.
            foreach (InterventionItem currentIntervention in myContBusManager.Interventions)
            {
                if (!loop.IsIncluded(currentIntervention))
                    continue;

                foreach (InterventionStatusItem currentInterventionStatus in currentIntervention.statusHistory)
                {
                    DataRow NewRow = interventionStatus.NewRow();
                    NewRow["interventionId"] = currentIntervention.GepjId;
                    NewRow["kontekstId"] = currentInterventionStatus.ContextId;
                    NewRow["interventionStatusText"] = currentInterventionStatus.Term;
                    NewRow["interventionStatusDocumentedBy"] = currentInterventionStatus.Documented.Initials;
                    NewRow["interventionStatusDocumentedDate"] = currentInterventionStatus.Documented.Date;
                    // Decided initials and date are read only for approved entries; for other
                    // entries those cells stay empty.
                    if (currentInterventionStatus.isApproved)
                    {
                        NewRow["interventionStatusDecidedBy"] = currentInterventionStatus.Decided.Initials;
                        NewRow["interventionStatusDecidedDate"] = currentInterventionStatus.Decided.Date;
                    }
                    NewRow["note"] = currentInterventionStatus.Note;
                    // Expected start and duration are written only when they have a value,
                    // converted to text.
                    if (currentInterventionStatus.ExpectedStart != null)
                        NewRow["expectedStart"] = Convert.ToString(currentInterventionStatus.ExpectedStart.Value);
                    if (currentInterventionStatus.ExpectedDuration != null)
                        NewRow["expectedDuration"] = Convert.ToString(currentInterventionStatus.ExpectedDuration.Value);
                    // The department code of the status entry is resolved to a clinic short name.
                    // A null code or an unknown department gives null.
                    NewRow["department"] = GetDepartmentName(currentInterventionStatus.Department);
                    interventionStatus.Rows.Add(NewRow);
                }

            }

            // Diagnosis status history is written the same way as intervention status, but this
            // table has no expected-start, duration or department columns.
            foreach (DiagnoseItem currentDiagnose in myContBusManager.Diagnoses)
            {
                if (!loop.IsIncluded(currentDiagnose))
                    continue;

                foreach (DiagnoseStatusItem currentDiagnoseStatus in currentDiagnose.statusHistory)
                {
                    DataRow NewRow = diagnoseStatus.NewRow();
                    NewRow["diagnoseId"] = currentDiagnose.GepjId;
                    NewRow["kontekstId"] = currentDiagnoseStatus.ContextId;
                    NewRow["diagnoseStatusText"] = currentDiagnoseStatus.Term;
                    NewRow["diagnoseStatusDocumentedBy"] = currentDiagnoseStatus.Documented.Initials;
                    NewRow["diagnoseStatusDocumentedDate"] = currentDiagnoseStatus.Documented.Date;
                    if (currentDiagnoseStatus.isApproved)
                    {
                        NewRow["diagnoseStatusDecidedBy"] = currentDiagnoseStatus.Decided.Initials;
                        NewRow["diagnoseStatusDecidedDate"] = currentDiagnoseStatus.Decided.Date;
                    }
                    NewRow["note"] = currentDiagnoseStatus.Note;
                    diagnoseStatus.Rows.Add(NewRow);
                }
            }

            // A diagnosis with no linked interventions still gets one row, so it appears in the
            // journal. Otherwise it gets one row per linked intervention; for example, two
            // interventions give two rows with the same DiagnoseId and Note. The linked
            // interventions are not checked against the filter.
            foreach (DiagnoseItem currentDiagnose in myContBusManager.Diagnoses)
            {
                if (!loop.IsIncluded(currentDiagnose))
                    continue;

                if (currentDiagnose.Interventions.Count == 0)
                {
                    DataRow NewRow = journalEntry.NewRow();
                    NewRow["DiagnoseId"] = currentDiagnose.GepjId;
                    NewRow["InterventionId"] = null;
                    // The note comes from the diagnosis's current Status, not from its status
                    // history.
                    NewRow["Note"] = currentDiagnose.Status.Note;
                    journalEntry.Rows.Add(NewRow);
                }
                else
                {
                    foreach (InterventionItem currentIntervention in currentDiagnose.Interventions)
                    {
                        DataRow NewRow = journalEntry.NewRow();
                        NewRow["DiagnoseId"] = currentDiagnose.GepjId;
                        NewRow["InterventionId"] = currentIntervention.GepjId;
                        NewRow["Note"] = currentDiagnose.Status.Note;
                        journalEntry.Rows.Add(NewRow);
                    }
                }
            }

            // Exactly one patient row is written: PersonCpr goes into patientId, along with the
            // first and last name.
            DataRow tempPatient = patient.NewRow();
            tempPatient["patientId"] = myPatient.PersonCpr;
            tempPatient["firstName"] = myPatient.PersonFirstName;
            tempPatient["lastName"] = myPatient.PersonLastName;
            patient.Rows.Add(tempPatient);

            return result;
        }

        /// <summary>
        /// Looks up the department with its code turned into a string and returns its ShortName.
        /// For example, code 12 is looked up as "12"; a null code, or a lookup that returns null,
        /// gives null. The result is cast to ClinicObject, so the data manager must return that
        /// type for the ID.
        /// </summary>
        private static string GetDepartmentName(int? deptCode)
        {
            if (deptCode != null)
            {
                var dept = (PrireRel.CybeTor.Clinic.DL.ClinicObject)
                    DataManagerFactory.ClinicDataManager.GetObjectByID(deptCode.Value.ToString());

                if (dept != null)
                    return dept.ShortName;
                else
                    return null;
            }
            else
                return null;
        }

    }
}
