using System;
using PrireRel.Interfaces;
using PrireRel.Journal;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Drug.DL;

namespace PrireRel.CybeTor.Medicine.UI.BuildPrescriptionOverview
{
	/// <summary>
	/// The journal note written for the patient when a prescription is printed: one note entry on
	/// the whole patient (location 313, like the other generated notes) naming the pharmacy and
	/// holding the prescription's notes.
	/// </summary>
	public class PrescriptionNotes
	{
		private IPatient patient;
		private PrescriptionObject prescription;

		public PrescriptionNotes(IPatient patient, PrescriptionObject prescription)
		{
			this.patient = patient;
			this.prescription = prescription;
		}

		public void populate()
		{
			JournalEntryObject je = new JournalEntryObject();
			je.PatientId = patient.EntityId;
			je.DiagnosisGepjId = -1;
			je.DiagnosisClassId = "TMTAR02";
			je.DiagnosisLocation = 313;
			je.Note = "Recept udskrevet til " + prescription.PharmacyName + ".";
			if (!string.IsNullOrEmpty(prescription.Notes))
			{
				je.Note += " " + prescription.Notes;
			}
			je.DiagnosisStatusDocumented = DateTime.Now;
			je.DiagnosisStatusDocumentedBy = prescription.DocumentedBy;
			DataManagerFactory.JournalEntryDataManager.Create(new JournalEntryObject[] { je });
		}
	}
}
