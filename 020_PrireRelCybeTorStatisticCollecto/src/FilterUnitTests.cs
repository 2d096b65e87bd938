/*
 * Unit tests for the Filters search methods: JournalContains, JournalContainsStartetFirstStatus
 * and MaterialOnIntervention. SetUp rebuilds a small journal before every test. Diagnoses d1 and
 * d2 sit at the top, and d3 and d4 hang under d1. Interventions i1 and i2 belong to d1, while i3
 * sits on the business manager with i1 as its parent. Materials m1 and m2 are on i1 and m3 is on
 * i3. Each test then changes at most one code, status or date and checks which items come back for
 * a given code list and reference date.
 */
using System;
using System.Collections.Generic;
using NUnit.Framework;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using static PrireRel.Framework.Statics;
using PrireRel.CybeTor.Data;
using System.Linq;
using PrireRel.CybeTor.Journal.BM.Backend;
using PrireRel.General;

namespace PrireRel.CybeTor.StatisticCollector
{
	/// <summary>
	/// Tests for verifying in stand-alone mode that Filters is working as expected.
	/// </summary>
	[TestFixture]
	public class FilterUnitTests
	{
		/// <summary>
		/// A fresh business manager is built in every SetUp, so changes a test makes to the journal
		/// do not carry into the next test.
		/// </summary>
		private ContinuationBusinessManager cbm;
		/// <summary>
		/// Top-level diagnose with code DK007Q. It is the parent of d3 and d4 and owns
		/// interventions i1 and i2.
		/// </summary>
		private DiagnoseItem d1;
		private DiagnoseItem d2;
		/// <summary>
		/// d3 and d4 share the code DK005Q and differ only in their status history. This lets tests
		/// tell JournalContains apart from JournalContainsStartetFirstStatus.
		/// </summary>
		private DiagnoseItem d3;
		private DiagnoseItem d4;
		/// <summary>
		/// Intervention i1 owns materials m1 and m2 and is the parent of i3.
		/// </summary>
		private InterventionItem i1;
		private InterventionItem i2;
		/// <summary>
		/// i3 is added to the manager's own intervention list rather than to a diagnose, and
		/// carries the material m3.
		/// </summary>
		private InterventionItem i3;
		private MaterialItem m1;
		private MaterialItem m2;
		private MaterialItem m3;
		/// <summary>
		/// Holds the latest filter result. Each test reassigns it before its asserts.
		/// </summary>
		private List<JournalBaseItem> res;

		/// <summary>
		/// Initialize input data
		/// </summary>
		[SetUp]
		public void setup()
		{
			// These are static values, so they outlive a single test. Setting them on every SetUp
			// gives each test the same starting state.
			TMCUser.UserId = 9;
			TMCApprover.UserId = 9;
			// The cast tells the compiler which constructor overload to use when passing null.
			DataManagerFactory.JournalEntryDataManager = new TestJournalManager((DentistManager)null);			
			// This one location is shared by all four diagnoses and all three materials.
			LocationReference lr = new LocationReference(TestJournalManager.CONST_6_F1_SF1);
			cbm = new ContinuationBusinessManager(new TestPatient());
			// Edit is called once, before any of the create calls below.
			cbm.Edit();
			d1 = cbm.createDiagnoseItem ("DK007Q", lr);
			d1.Status.SKScode = "TMTABA05";
			d2 = cbm.createDiagnoseItem ("DK004Q", lr);
			d2.Status.SKScode = "TMTABA05";
			// The extra d1 argument makes d3 a child of d1. The sub-diagnose tests expect it to be
			// found through d1.
			d3 = cbm.createDiagnoseItem ("DK005Q", lr, d1);
			d3.Status.SKScode = "TMTABA05";
			d4 = cbm.createDiagnoseItem ("DK005Q", lr, d1);
			d4.Status.SKScode = "TMTABA05";
			// d4 gets two more statuses, each inserted at index 0. After both inserts, the
			// "TMTABA01" copy comes before the "TMTABA02" copy, which is the reverse of the order
			// they were added in.
			BaseStatusItem newStatus = d4.Status.newCopy ();
			newStatus.SKScode = "TMTABA02";
			d4.statusHistory.Insert (0, newStatus);
			// The second copy is taken from d4.Status after the first insert, but its code is then
			// overwritten. Its source does not affect the value stored.
			newStatus = d4.Status.newCopy ();
			newStatus.SKScode = "TMTABA01";
			d4.statusHistory.Insert (0, newStatus);

			// All interventions and materials get status "TMTABB10". The status tests below swap
			// in other codes on i1 or m1 and expect those items to drop out.
			i1 = cbm.createInterventionItem ();
			i1.SKSCode = "BEOA00";
			i1.Location = new LocationReference(TestJournalManager.CONST_6_F1_SF2);
			i1.Status.SKScode = "TMTABB10";
			d1.Interventions.Add (i1);
			i2 = cbm.createInterventionItem ();
			i2.SKSCode = "BEOA01";
			i2.Location = new LocationReference(TestJournalManager.CONST_6);
			i2.Status.SKScode = "TMTABB10";
			d1.Interventions.Add (i2);
			i3 = cbm.createInterventionItem ();
			i3.SKSCode = "BEOA02";
			i3.Location = new LocationReference(TestJournalManager.CONST_6);
			i3.Status.SKScode = "TMTABB10";
			// i3 is linked to i1 only through ParentIntervention. The sub-intervention and M0003
			// tests expect i3 and its material to be found from the manager's list.
			i3.ParentIntervention = i1;
			cbm.Interventions.Add (i3);
			m1 = cbm.createMaterialItem ();
			m1.SKSCode = "M0001";
			m1.Location = lr;
			m1.Status.SKScode = "TMTABB10";
			// Materials are attached to interventions, never directly to diagnoses.
			// MaterialOnIntervention uses this link.
			i1.Materials.Add (m1);
			m2 = cbm.createMaterialItem ();
			m2.SKSCode = "M0002";
			m2.Location = lr;
			m2.Status.SKScode = "TMTABB10";
			i1.Materials.Add (m2);
			m3 = cbm.createMaterialItem ();
			m3.SKSCode = "M0003";
			m3.Location = lr;
			m3.Status.SKScode = "TMTABB10";
			i3.Materials.Add (m3);
		}
		
		//## Diagnose tests 
		/// <summary>
		/// Test JournalContains method
		/// Verify if the diagnose code exist as input.
		/// Verify that it is within date scope.
		/// </summary>
		[Test]
		public void testJournalContainsWithDiagnoseFindSingle()
		{
			// Items are created during SetUp, so the current time falls inside the date scope.
			// Exactly one match, d1, is expected.
			res = Filters.JournalContains(new string[]{"DK007Q"}, cbm, DateTime.Now);
			Assert.Contains (d1, res, "Expected diagnose 1 to be in the result set");
			Assert.AreEqual (1, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithDiagnoseWithDateOutsideRange()
		{
			// A reference date one month back puts d1 outside the scope. The result is expected to
			// be empty.
			res = Filters.JournalContains(new string[]{"DK007Q"}, cbm, DateTime.Now.AddMonths(-1));
			Assert.IsFalse (res.Contains(d1), "Did not expect diagnose 1 to be in the result set");
			Assert.AreEqual (0, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithDiagnoseThatIsNotFirstOnList()
		{
			res = Filters.JournalContains(new string[]{"DK004Q"}, cbm, DateTime.Now);
			Assert.Contains (d2, res, "Expected diagnose 2 to be in the result set");
			Assert.AreEqual (1, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithDiagnoseThatDoesntExist()
		{
			// A code that matches nothing is expected to give an empty list, not null.
			res = Filters.JournalContains(new string[]{"DKAAAA"}, cbm, DateTime.Now);
			Assert.AreEqual (0, res.Count, "More than 0 results in result");
		}
		
		[Test]
		public void testJournalContainsWithDiagnoseWildCard()
		{
			// A trailing "*" works as a prefix match. "DK007*" matches only d1, because d2 to d4
			// start with DK004 or DK005.
			res = Filters.JournalContains(new string[]{"DK007*"}, cbm, DateTime.Now);
			Assert.AreEqual (1, res.Count, "Expected 1 result in result");
			Assert.Contains (d1, res, "Expected diagnose 1 to be in result");
		}
		
		[Test]
		public void testJournalContainsWithCasingIssue()
		{
			// The stored code is lower-cased in its last character. The search is still expected
			// to match, so the comparison ignores case on the stored side.
			d1.SKSCode = "DK007q";
			res = Filters.JournalContains(new string[]{"DK007Q"}, cbm, DateTime.Now);
			Assert.AreEqual (1, res.Count, "Expected 1 result in result");
			Assert.Contains (d1, res, "Expected diagnose 1 to be in result");
		}
		
		[Test]
		public void testJournalContainsWithCasingIssueAndWildcard()
		{
			d1.SKSCode = "DK007q";
			// Case-insensitive matching is expected to apply together with the wildcard prefix
			// match.
			res = Filters.JournalContains(new string[]{"DK007*"}, cbm, DateTime.Now);
			Assert.AreEqual (1, res.Count, "Expected 1 result in result");
			Assert.Contains (d1, res, "Expected diagnose 1 to be in result");
		}
		
		[Test]
		public void testJournalContainsWithDiagnoseWithStatusStarted()
		{
			// Replacing d1's status "TMTABA05" with another code is expected to exclude it. The
			// next two tests check further codes the same way.
			d1.Status.SKScode = "TMTABA01";
			res = Filters.JournalContains(new string[]{"DK007Q"}, cbm, DateTime.Now);
			Assert.IsFalse (res.Contains(d1), "Did not expect diagnose 1 to be in the result set");
			Assert.AreEqual (0, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithDiagnoseStatusCancelled()
		{
			d1.Status.SKScode = "TMTABA02";
			res = Filters.JournalContains(new string[]{"DK007Q"}, cbm, DateTime.Now);
			Assert.IsFalse (res.Contains(d1), "Did not expect diagnose 1 to be in the result set");
			Assert.AreEqual (0, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithDiagnoseStatusAdminStopped()
		{
			d1.Status.SKScode = "TMTABA04";
			res = Filters.JournalContains(new string[]{"DK007Q"}, cbm, DateTime.Now);
			Assert.IsFalse (res.Contains(d1), "Did not expect diagnose 1 to be in the result set");
			Assert.AreEqual (0, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithSubDiagnose()
		{
			// d3 and d4 both carry DK005Q, but only d3 is expected. JournalContains therefore
			// leaves out d4, whose status history was extended in SetUp.
			res = Filters.JournalContains(new string[]{"DK005Q"}, cbm, DateTime.Now);
			Assert.Contains (d3, res, "Expected diagnose 3 to be in the result set");
			Assert.AreEqual (1, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithSubDiagnoseStartet()
		{			
			// JournalContainsStartetFirstStatus returns d4 and not d3, so the status history built
			// for d4 in SetUp decides the match.
			res = Filters.JournalContainsStartetFirstStatus(new string[]{"DK005Q"}, cbm, DateTime.Now);
			Assert.Contains (d4, res, "Expected diagnose 4 to be in the result set");
			Assert.AreEqual (1, res.Count, "More than 1 result in result");
		}
		
		//## Material tests
		[Test]
		public void testJournalContainsWithMaterial()
		{
			res = Filters.JournalContains(new string[]{"M0001"}, cbm, DateTime.Now);
			Assert.Contains (m1, res, "Expected material 1 to be in the result set");
			Assert.AreEqual (1, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithMaterialSecondInList()
		{
			res = Filters.JournalContains(new string[]{"M0002"}, cbm, DateTime.Now);
			Assert.Contains (m2, res, "Expected material 2 to be in the result set");
			Assert.AreEqual (1, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithMaterialWildCard()
		{
			// "M000*" is expected to return all three materials. This includes m3, which is
			// reached only through i3 on the manager's list, not through a diagnose.
			res = Filters.JournalContains(new string[]{"M000*"}, cbm, DateTime.Now);
			Assert.AreEqual (3, res.Count, "Expected 3 result in result");
			Assert.Contains (m1, res, "Expected material 1 to be in result");
			Assert.Contains (m2, res, "Expected material 2 to be in result");
			Assert.Contains (m3, res, "Expected material 3 to be in result");
		}
		
		[Test]
		public void testJournalContainsWithMaterialWildCardWithSearchStringBeingEqualToExistingRecord()
		{
			// A wildcard with nothing after the full code still matches m1 alone. The "*"
			// therefore also matches zero extra characters.
			res = Filters.JournalContains(new string[]{"M0001*"}, cbm, DateTime.Now);
			Assert.AreEqual (1, res.Count, "Expected 3 result in result");
			Assert.Contains (m1, res, "Expected material 1 to be in result");
		}
		
		[Test]
		public void testJournalContainsWithMaterialOnSubIntervention()
		{
			res = Filters.JournalContains(new string[]{"M0003"}, cbm, DateTime.Now);
			Assert.Contains (m3, res, "Expected material 3 to be in the result set");
			Assert.AreEqual (1, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithMaterialOutsideDateScope()
		{
			// Date scope also applies to materials attached to a sub-intervention.
			res = Filters.JournalContains(new string[]{"M0003"}, cbm, DateTime.Now.AddMonths(-1));
			Assert.IsFalse (res.Contains(m3), "Expected material 3 to be in the result set");
			Assert.AreEqual (0, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithMultipleMaterials()
		{
			// Several codes in one call add up their matches: m1 plus m2 gives a count of two.
			res = Filters.JournalContains(new string[]{"M0001","M0002"}, cbm, DateTime.Now);
			Assert.Contains (m1, res, "Expected material 1 to be in the result set");
			Assert.Contains (m2, res, "Expected material 2 to be in the result set");
			Assert.AreEqual (2, res.Count, "More than 2 results in result");
		}
		
		// Testing that material status is working
		/// <summary>
		/// The statuses checked correlate to: Cancelled, Confirmed, In progress, intended,
		/// pause, regretted, stopped, suggested, terminated statuses for Material and Intervention
		/// </summary>
		[Test]
		public void testJournalContainsWithMaterialWithStatusCancelled()
		{
			// Each material status test replaces m1's status "TMTABB10" with a different code and
			// expects no hits.
			m1.Status.SKScode = "TMTABB02";
			res = Filters.JournalContains(new string[]{"M0001"}, cbm, DateTime.Now);
			Assert.AreEqual (0, res.Count, "Expected no hits");
		}
		
		[Test]
		public void testJournalContainsWithMaterialWithStatusConfirmed()
		{
			m1.Status.SKScode = "TMTABB07";
			res = Filters.JournalContains(new string[]{"M0001"}, cbm, DateTime.Now);
			Assert.AreEqual (0, res.Count, "Expected no hits");
		}
		
		[Test]
		public void testJournalContainsWithMaterialWithStatusInProgress()
		{
			m1.Status.SKScode = "TMTABB09";
			res = Filters.JournalContains(new string[]{"M0001"}, cbm, DateTime.Now);
			Assert.AreEqual (0, res.Count, "Expected no hits");
		}
		
		[Test]
		public void testJournalContainsWithMaterialWithStatusIntented()
		{
			m1.Status.SKScode = "TMTABB01";
			res = Filters.JournalContains(new string[]{"M0001"}, cbm, DateTime.Now);
			Assert.AreEqual (0, res.Count, "Expected no hits");
		}

		[Test]
		public void testJournalContainsWithMaterialWithStatusPause()
		{
			m1.Status.SKScode = "TMTABB06";
			res = Filters.JournalContains(new string[]{"M0001"}, cbm, DateTime.Now);
			Assert.AreEqual (0, res.Count, "Expected no hits");
		}
		
		[Test]
		public void testJournalContainsWithMaterialWithStatusRegretted()
		{
			m1.Status.SKScode = "TMTABB04";
			res = Filters.JournalContains(new string[]{"M0001"}, cbm, DateTime.Now);
			Assert.AreEqual (0, res.Count, "Expected no hits");
		}

		[Test]
		public void testJournalContainsWithMaterialWithStatusStopped()
		{
			m1.Status.SKScode = "TMTAB02";
			res = Filters.JournalContains(new string[]{"M0001"}, cbm, DateTime.Now);
			Assert.AreEqual (0, res.Count, "Expected no hits");
		}

		[Test]
		public void testJournalContainsWithMaterialWithStatusSuggested()
		{
			m1.Status.SKScode = "TMTABB03";
			res = Filters.JournalContains(new string[]{"M0001"}, cbm, DateTime.Now);
			Assert.AreEqual (0, res.Count, "Expected no hits");
		}

		[Test]
		public void testJournalContainsWithMaterialWithStatusTerminated()
		{
			m1.Status.SKScode = "TMTABB08";
			res = Filters.JournalContains(new string[]{"M0001"}, cbm, DateTime.Now);
			Assert.AreEqual (0, res.Count, "Expected no hits");
		}

		//## Intervention tests
		[Test]
		public void testJournalContainsWithIntervention()
		{
			// Intervention search is expected to return i1 alone, not its parent diagnose d1 or
			// its materials.
			res = Filters.JournalContains(new string[]{"BEOA00"}, cbm, DateTime.Now);
			Assert.Contains (i1, res, "Expected intervention 1 to be in the result set");
			Assert.AreEqual (1, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsCaseSensitivity()
		{
			// A lower-case search string is expected to match the upper-case stored code.
			res = Filters.JournalContains(new string[]{"beoa00"}, cbm, DateTime.Now);
			Assert.Contains (i1, res, "Expected intervention 1 to be in the result set");
			Assert.AreEqual (1, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithInterventionSecondInList()
		{
			res = Filters.JournalContains(new string[]{"BEOA01"}, cbm, DateTime.Now);
			Assert.Contains (i2, res, "Expected intervention 2 to be in the result set");
			Assert.AreEqual (1, res.Count, "More than 1 result in result");
		}

		[Test]
		public void testJournalContainsWithSubIntervention()
		{
			// i3 is found even though it is not in any diagnose's intervention list.
			res = Filters.JournalContains(new string[]{"BEOA02"}, cbm, DateTime.Now);
			Assert.Contains (i3, res, "Expected intervention 3 to be in the result set");
			Assert.AreEqual (1, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithMultipleInterventions()
		{
			res = Filters.JournalContains(new string[]{"BEOA01","BEOA02"}, cbm, DateTime.Now);
			Assert.Contains (i2, res, "Expected intervention 2 to be in the result set");
			Assert.Contains (i3, res, "Expected intervention 3 to be in the result set");
			Assert.AreEqual (2, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithInterventionStatusCancelled()
		{
			// Each intervention status test replaces i1's status "TMTABB10" with another code and
			// expects the result to be empty.
			i1.Status.SKScode = "TMTABB02";
			res = Filters.JournalContains(new string[]{"BEOA00"}, cbm, DateTime.Now);
			Assert.AreEqual (0, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithInterventionStatusConfirmed()
		{
			i1.Status.SKScode = "TMTABB07";
			res = Filters.JournalContains(new string[]{"BEOA00"}, cbm, DateTime.Now);
			Assert.IsFalse (res.Contains(d1), "Did not expect intervention 1 to be in the result set");
			Assert.AreEqual (0, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithInterventionStatusInProgress()
		{
			i1.Status.SKScode = "TMTABB09";
			res = Filters.JournalContains(new string[]{"BEOA00"}, cbm, DateTime.Now);
			Assert.IsFalse (res.Contains(d1), "Did not expect intervention 1 to be in the result set");
			Assert.AreEqual (0, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithInterventionStatusIntended()
		{
			i1.Status.SKScode = "TMTABB01";
			res = Filters.JournalContains(new string[]{"BEOA00"}, cbm, DateTime.Now);
			Assert.IsFalse (res.Contains(d1), "Did not expect intervention 1 to be in the result set");
			Assert.AreEqual (0, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithInterventionStatusPause()
		{
			i1.Status.SKScode = "TMTABB06";
			res = Filters.JournalContains(new string[]{"BEOA00"}, cbm, DateTime.Now);
			Assert.IsFalse (res.Contains(d1), "Did not expect intervention 1 to be in the result set");
			Assert.AreEqual (0, res.Count, "More than 1 result in result");
		}

		[Test]
		public void testJournalContainsWithInterventionStatusRegretted()
		{
			i1.Status.SKScode = "TMTABB04";
			res = Filters.JournalContains(new string[]{"BEOA00"}, cbm, DateTime.Now);
			Assert.IsFalse (res.Contains(d1), "Did not expect intervention 1 to be in the result set");
			Assert.AreEqual (0, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithInterventionStatusRejected()
		{
			i1.Status.SKScode = "TMTABB05";
			res = Filters.JournalContains(new string[]{"BEOA00"}, cbm, DateTime.Now);
			Assert.IsFalse (res.Contains(d1), "Did not expect intervention 1 to be in the result set");
			Assert.AreEqual (0, res.Count, "More than 1 result in result");
		}

		[Test]
		public void testJournalContainsWithInterventionStatusStartet()
		{
			i1.Status.SKScode = "TMTAB01";
			res = Filters.JournalContains(new string[]{"BEOA00"}, cbm, DateTime.Now);
			Assert.IsFalse (res.Contains(d1), "Did not expect intervention 1 to be in the result set");
			Assert.AreEqual (0, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithInterventionStatusSuggested()
		{
			i1.Status.SKScode = "TMTABB03";
			res = Filters.JournalContains(new string[]{"BEOA00"}, cbm, DateTime.Now);
			Assert.IsFalse (res.Contains(d1), "Did not expect intervention 1 to be in the result set");
			Assert.AreEqual (0, res.Count, "More than 1 result in result");
		}
		
		[Test]
		public void testJournalContainsWithInterventionStatusTerminated()
		{
			i1.Status.SKScode = "TMTABB08";
			res = Filters.JournalContains(new string[]{"BEOA00"}, cbm, DateTime.Now);
			Assert.IsFalse (res.Contains(d1), "Did not expect intervention 1 to be in the result set");
			Assert.AreEqual (0, res.Count, "More than 1 result in result");
		}

		//### Mixed result tests
		[Test]
		public void testMixedResults()
		{
			// A single call can mix material, intervention and diagnose codes. Each matching item
			// is returned once, giving three results.
			res = Filters.JournalContains(new string[]{"M0001","BEOA00","DK007Q"}, cbm, DateTime.Now);
			Assert.AreEqual (3, res.Count, "Expected 3 results in result");
			Assert.Contains (i1, res, "Expected intervention 1 to be in the result set");
			Assert.Contains (m1, res, "Expected intervention 1 to be in the result set");
			Assert.Contains (d1, res, "Expected intervention 1 to be in the result set");
		}
		
		[Test]
		public void testMixedResultsOrderIrrelevant()
		{
			// The same three codes in a different order give the same three items.
			res = Filters.JournalContains(new string[]{"BEOA00","M0001","DK007Q"}, cbm, DateTime.Now);
			Assert.AreEqual (3, res.Count, "Expected 3 results in result");
			Assert.Contains (i1, res, "Expected intervention 1 to be in the result set");
			Assert.Contains (m1, res, "Expected intervention 1 to be in the result set");
			Assert.Contains (d1, res, "Expected intervention 1 to be in the result set");
		}
		
		[Test]
		public void testMaterialOnInterventionSingleOnSingle()
		{
			// MaterialOnIntervention returns the material that matches the first list and sits on
			// an intervention that matches the second list.
			res = Filters.MaterialOnIntervention (new string[]{"M0003"}, new string[]{"BEOA02"}, cbm, DateTime.Now);
			Assert.Contains (m3, res, "Expected intervention 3 to be in the result set");
		}
		
		[Test]
		public void testMaterialOnInterventionSingleOnSingleDateOutOfScope()
		{
			res = Filters.MaterialOnIntervention (new string[]{"M0003"}, new string[]{"BEOA02"}, cbm, DateTime.Now.AddMonths(-1));
			Assert.AreEqual (0, res.Count, "Expected result to be empty");
		}
		
		[Test]
		public void testMaterialOnInterventionCaseSensitivity()
		{
			// Case is ignored for both the material codes and the intervention codes.
			res = Filters.MaterialOnIntervention (new string[]{"m0003"}, new string[]{"bEOa02"}, cbm, DateTime.Now);
			Assert.Contains (m3, res, "Expected intervention 3 to be in the result set");
		}
		
		[Test]
		public void testMaterialOnInterventionSingleOnSingleMaterialNotChangedThisMonth()
		{
			// Moving only m3's documented date back one month removes it. The material's own date
			// is checked against the reference date.
			m3.Status.Documented.Date = DateTime.Now.AddMonths(-1);
			res = Filters.MaterialOnIntervention (new string[]{"M0003"}, new string[]{"BEOA02"}, cbm, DateTime.Now);
			Assert.AreEqual (0, res.Count, "Expected result to be empty");
		}
		
		[Test]
		public void testMaterialOnInterventionSingleOnSingleInterventionNotChangedThisMonth()
		{
			// Moving only i3's documented date back still returns m3. The intervention's date is
			// not checked against the reference date.
			i3.Status.Documented.Date = DateTime.Now.AddMonths(-1);
			res = Filters.MaterialOnIntervention (new string[]{"M0003"}, new string[]{"BEOA02"}, cbm, DateTime.Now);
			Assert.Contains (m3, res, "Expected Material 3 to be in result");
		}
		
		[Test]
		public void testMaterialOnInterventionBothPresentButNotConnected()
		{
			// M0003 and BEOA01 both exist, but m3 is not on i2. With no link between them, nothing
			// is returned.
			res = Filters.MaterialOnIntervention (new string[]{"M0003"}, new string[]{"BEOA01"}, cbm, DateTime.Now);
			Assert.AreEqual (0, res.Count, "Expected result to be empty");
		}

		[Test]
		public void testMaterialOnInterventionMaterialNotPresent()
		{
			res = Filters.MaterialOnIntervention (new string[]{"Mxxxx"}, new string[]{"BEOA01"}, cbm, DateTime.Now);
			Assert.AreEqual (0, res.Count, "Expected result to be empty");
		}
		
		[Test]
		public void testMaterialOnInterventionInterventionNotPresent()
		{
			// An intervention code that matches nothing gives an empty result, even though the
			// material code matches.
			res = Filters.MaterialOnIntervention (new string[]{"M0003"}, new string[]{"BEOA01x"}, cbm, DateTime.Now);
			Assert.AreEqual (0, res.Count, "Expected result to be empty");
		}
	}
}
