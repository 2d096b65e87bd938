/*
 * Checks that DiagnosesUIP.AddDiagnosesWithNotesToDiagnoseCollection filters a diagnosis
 * collection using a map from GepjId to a location name. Four diagnoses are built with distinct
 * GepjIds. The two mapped to "RemoveFromList" must be dropped, and the two mapped to journal names
 * must be kept, in either order.
 */
using System.Collections.Generic;

using PrireRel;
using PrireRel.Framework;

using Microsoft.VisualStudio.TestTools.UnitTesting;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.UI.DiagnosesView;

namespace PrireRel.CybeTor.UnitTest.Tests.Journal.UI
{
	/// <summary>
    /// Class testing the methods in DiagnoseUIP
	/// </summary>
	[TestClass]
	public class DiagnoseUIPTest
	{
		/// <summary>
		/// GepjIds given to the test diagnoses. The first two are mapped to the removal marker and
		/// the last two to journal names.
		/// </summary>
		private const int ID_OF_IMPORTED_JOURNAL_NO_1 = 1;
		private const int ID_OF_IMPORTED_JOURNAL_NO_2 = 2;
		private const int ID_OF_HOME_JOURNAL_NO_1 = 3;
		private const int ID_OF_HOME_JOURNAL_NO_2 = 4;

		[TestMethod]
		public void TestAddDiagnosesWithNotesToDiagnoseColletion()
		{
			DiagnoseCollection diagnoseCollection = new DiagnoseCollection(null);
			diagnoseCollection.Add(CreateDiagnoseItem(ID_OF_IMPORTED_JOURNAL_NO_1));
			diagnoseCollection.Add(CreateDiagnoseItem(ID_OF_IMPORTED_JOURNAL_NO_2));
			diagnoseCollection.Add(CreateDiagnoseItem(ID_OF_HOME_JOURNAL_NO_1));
			diagnoseCollection.Add(CreateDiagnoseItem(ID_OF_HOME_JOURNAL_NO_2));
			Dictionary<int, string> gepjIdsOfJournalEntriesWithHomeLocations = new Dictionary<int, string>();
			gepjIdsOfJournalEntriesWithHomeLocations.Add(ID_OF_IMPORTED_JOURNAL_NO_1, "RemoveFromList");
			gepjIdsOfJournalEntriesWithHomeLocations.Add(ID_OF_IMPORTED_JOURNAL_NO_2, "RemoveFromList");
			gepjIdsOfJournalEntriesWithHomeLocations.Add(ID_OF_HOME_JOURNAL_NO_1, "Generel journal");
			gepjIdsOfJournalEntriesWithHomeLocations.Add(ID_OF_HOME_JOURNAL_NO_2, "Orto journal");
			
			DiagnoseCollection diagnosesWithNotes = DiagnosesUIP.AddDiagnosesWithNotesToDiagnoseCollection(diagnoseCollection, gepjIdsOfJournalEntriesWithHomeLocations);
		
			// The order of the kept items is not fixed, so each position accepts either home
			// entry.
			Assert.IsTrue(diagnosesWithNotes[0].GepjId == ID_OF_HOME_JOURNAL_NO_1 || diagnosesWithNotes[0].GepjId == ID_OF_HOME_JOURNAL_NO_2);
			Assert.IsTrue(diagnosesWithNotes[1].GepjId == ID_OF_HOME_JOURNAL_NO_1 || diagnosesWithNotes[1].GepjId == ID_OF_HOME_JOURNAL_NO_2);
			// Two of the four inputs remain, so both "RemoveFromList" entries must have been left
			// out.
			Assert.IsTrue(diagnosesWithNotes.Count == 2);
		}

		private DiagnoseItem CreateDiagnoseItem(int diagnoseId)
		{
			// Only SKSCode and GepjId are set. Every item shares the same code, so GepjId alone
			// tells them apart.
			DiagnoseItem diagnose1 = new DiagnoseItem();
			diagnose1.SKSCode = "TMTJOUR";
			diagnose1.GepjId = diagnoseId;
			return diagnose1;
		}

    }

    
}
