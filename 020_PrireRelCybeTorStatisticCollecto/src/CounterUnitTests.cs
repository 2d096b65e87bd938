/*
 * Unit tests for the statistics counters in Counters. Each test builds a list of intervention
 * items and sets the documenting user id on each one. Where it matters, a test also sets the date,
 * location or SKS code. It then passes the list to one counter and checks the StatResultItem
 * entries that come back. The setup method runs before every test: it points the static journal
 * data manager at a test manager and creates a fresh ContinuationBusinessManager in edit mode, and
 * every item comes from that manager's createInterventionItem. Locations are TestJournalManager
 * constants for teeth, faces, subfaces, roots, tissue and the whole patient, so together the tests
 * fix which location kinds each counter accepts and how duplicates collapse.
 */
using System;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using NUnit.Framework;
using System.Collections.Generic;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Journal.BM.Backend;
using PrireRel.CybeTor.Statistics;
using static PrireRel.Framework.Statics;
using PrireRel.CybeTor.StatisticCollector;

namespace PrireRel.CybeTor.StatisticCollector
{
	/// <summary>
	/// The fixture writes static state (TMCUser, TMCApprover and DataManagerFactory) in setup.
	/// These values are not restored after each test, so they stay in place for anything else that
	/// runs later in the same process.
	/// </summary>
	[TestFixture]
     public class CounterUnitTests
	{
		/// <summary>
		/// The shared business manager that creates every intervention item. Setup replaces it
		/// before each test, so no test creates items from a manager that an earlier test used.
		/// </summary>
		private ContinuationBusinessManager cbm;

		/// <summary>
		/// Runs before every test. The static user ids and the test data manager are assigned
		/// first, so they already hold these values when the business manager is constructed and
		/// put into edit mode.
		/// </summary>
		[SetUp]
         public void setup()
         {
             // The same value is given to both the user and the approver. It is separate from the
             // 44 and 55 that tests write into Status.Documented.UserId, and only those are
             // checked as Behandler.
             TMCUser.UserId = 9;
             TMCApprover.UserId = 9;

             // Replaces the process-wide journal entry data manager with a test manager built from
             // null. Because this happens before the ContinuationBusinessManager is created, the
             // manager and the items it creates are set up while the test manager is in place.
             DataManagerFactory.JournalEntryDataManager = new TestJournalManager(null);

             // Edit is called once here, and each test then creates its items from this manager
             // without calling Edit again.
             cbm = new ContinuationBusinessManager(new TestPatient());
             cbm.Edit();
         }

        [Test]
        public void testConstantCounterOneItem()
         {
             // Behandler on the result is expected to come from Status.Documented.UserId of the
             // item, here 44.
             List<JournalBaseItem> items = new List<JournalBaseItem>();
             InterventionItem intervention = cbm.createInterventionItem();
             intervention.Status.Documented.UserId = 44;
             items.Add(intervention);

             // ConstantCounter returns a single StatResultItem, not a list like the other
             // counters.
             StatResultItem counter = Counters.ConstantCounter(items);

             Assert.AreEqual(1, counter.Counter, "Expected counter to be 1");
             Assert.AreEqual(44, counter.Behandler, "Expected Behandler to be 44");
         }

        [Test]
        public void testConstantCounterNoItems()
         {
             // An empty input is expected to give null, not an item with Counter 0, so a caller
             // has to check for null. DistinctSKSByPatient instead returns an empty list for empty
             // input.
             Assert.IsNull(Counters.ConstantCounter( new List<JournalBaseItem>()), 
                 "Did not expect a result");
         }

        [Test]
        public void testConstantCounterMultipleItemsSameDentist()
         {
             // Two items by the same user still give Counter 1. The result does not grow with the
             // number of items.
             List<JournalBaseItem> items = new List<JournalBaseItem>();
             InterventionItem intervention = cbm.createInterventionItem();
             intervention.Status.Documented.UserId = 44;
             items.Add(intervention);

             intervention = cbm.createInterventionItem();
             intervention.Status.Documented.UserId = 44;
             items.Add(intervention);

             StatResultItem counter = Counters.ConstantCounter(items);

             Assert.AreEqual(1, counter.Counter, "Expected counter to be 1");
             Assert.AreEqual(44, counter.Behandler, "Expected Behandler to be 44");
         }

        [Test]
        public void testConstantCounterMultipleItemsDifferentDentists()
         {
             // User 44 is added first and 55 second. Only one result comes back, credited to 44,
             // and 55 gets no separate count.
             List<JournalBaseItem> items = new List<JournalBaseItem>();
             InterventionItem intervention = cbm.createInterventionItem();
             intervention.Status.Documented.UserId = 44;
             items.Add(intervention);

             intervention = cbm.createInterventionItem();
             intervention.Status.Documented.UserId = 55;
             items.Add(intervention);

             StatResultItem counter = Counters.ConstantCounter(items);

             Assert.AreEqual(1, counter.Counter, "Expected counter to be 1"); //First dentist in projectorder
             Assert.AreEqual(44, counter.Behandler, "Expected Behandler to be 44");
         }

        [Test]
        public void testConstantCounterMaxOneEachDay()
         {
             // Worked example: two items dated now and one dated a day later, all by user 44. One
             // count per distinct day gives 1 + 1 = 2, not 3.
             List<JournalBaseItem> items = new List<JournalBaseItem>();
             InterventionItem intervention = cbm.createInterventionItem();
             intervention.Status.Documented.UserId = 44;
             intervention.Status.Documented.Date = DateTime.Now;
             items.Add(intervention);

             intervention = cbm.createInterventionItem();
             intervention.Status.Documented.UserId = 44;
             intervention.Status.Documented.Date = DateTime.Now;
             items.Add(intervention);

             intervention = cbm.createInterventionItem();
             intervention.Status.Documented.UserId = 44;
             intervention.Status.Documented.Date = DateTime.Now.AddDays(1);
             items.Add(intervention);

             // Confirms that all three items are in the list, so a result of 2 comes from the
             // per-day limit and not from a missing item.
             Assert.AreEqual(3, items.Count, "Expected total intervention count to be 3");
             // This counter returns a list, so the test adds up Counter across all entries instead
             // of reading a single entry.
             List<StatResultItem> counter = Counters.ConstantCounterMaxOneEachDay(items);

             Assert.AreEqual(2, ResultItemSum(counter), "Expected counter to be 2");
         }

        /// <summary>
        /// Adds Counter over every entry in the list. An empty list gives 0.
        /// </summary>
        private static int ResultItemSum(List<StatResultItem> sris)
         {
             int sum = 0;
             foreach (StatResultItem sri in sris) sum += sri.Counter;

             return sum;
         }
        
        [Test]
        public void testDistinctToothCounterOneInterventionOneTooth()
        {
            // CONST_6 is passed as a single location, and with flags (true, false) it counts as
            // one tooth for user 44.
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(TestJournalManager.CONST_6);
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctToothCounter(items, true, false);

            Assert.AreEqual(1, counters.Count);
            Assert.AreEqual(1, counters[0].Counter);
            Assert.AreEqual(44, counters[0].Behandler);
        }

        [Test]
        public void testDistinctToothCounterOneInterventionOnePermanentTooth()
        {
            // Same input, flags and expectations as the previous test.
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(TestJournalManager.CONST_6);
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctToothCounter(items, true, false);

            Assert.AreEqual(1, counters.Count);
            Assert.AreEqual(1, counters[0].Counter);
            Assert.AreEqual(44, counters[0].Behandler);
        }

        [Test]
        public void testDistinctToothCounterOneInterventionOneToothWrongPermanency()
        {
            // The same CONST_6 location as in the tests above is used, but with the flags
            // reversed.
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(TestJournalManager.CONST_6);
            items.Add(intervention);

            // With (false, true) this location gives no entry, while (true, false) gave one. So
            // the flags decide which teeth are admitted, and when none qualify the result is an
            // empty list, not null.
            List<StatResultItem> counters = Counters.DistinctToothCounter(items, false, true);

            Assert.AreEqual(0, counters.Count);
        }

        [Test]
        public void testDistinctToothCounterOneInterventionOneToothPrimary()
        {
            // No Location is assigned here, so the item keeps whatever location
            // createInterventionItem gave it.
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            items.Add(intervention);

            // With flags (false, true), that default location is expected to count as exactly one
            // tooth for user 44.
            List<StatResultItem> counters = Counters.DistinctToothCounter(items, false, true);

            Assert.AreEqual(1, counters.Count);
            Assert.AreEqual(1, counters[0].Counter);
            Assert.AreEqual(44, counters[0].Behandler);
        }

        [Test]
        public void testDistinctToothCounterOneInterventionOnWholePatient()
        {
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            // A whole-patient location is not a tooth, so no entry is produced at all, not even
            // one with Counter 0.
            intervention.Location = new LocationReference(TestJournalManager.CONST_LOC_PAT);
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctToothCounter(items, true, false);

            Assert.AreEqual(0, counters.Count);
        }

        [Test]
        public void testDistinctToothCounterOneInterventionOnRoot()
        {
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            // A root location is not counted as a tooth by this counter, so the list stays empty.
            intervention.Location = new LocationReference(TestJournalManager.CONST_6_ROOT1);
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctToothCounter(items, true, false);

            Assert.AreEqual(0, counters.Count);
        }

        [Test]
        public void testDistinctToothCounterOneInterventionOnTissue()
        {
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            // A tissue location is also rejected by the tooth counter, so the list stays empty.
            intervention.Location = new LocationReference(TestJournalManager.CONST_6_TISSUE);
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctToothCounter(items, true, false);

            Assert.AreEqual(0, counters.Count);
        }

        [Test]
        public void testDistinctToothCounterTwoInterventionsSameTooth()
        {
            // Two separate interventions on the same tooth by the same user collapse into one
            // counted tooth.
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(TestJournalManager.CONST_6);
            items.Add(intervention);

            intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(TestJournalManager.CONST_6);
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctToothCounter(items, true, false);

            Assert.AreEqual(1, counters.Count);
            Assert.AreEqual(1, counters[0].Counter);
            Assert.AreEqual(44, counters[0].Behandler);
        }

        [Test]
        public void testDistinctToothCounterOneInterventionTwoFacesOnSameTooth()
        {
            // Faces F1 and F2 both belong to tooth 6, so after reducing each face to its tooth the
            // count is 1, not 2.
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(TestJournalManager.CONST_6_F1);
            items.Add(intervention);

            intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(TestJournalManager.CONST_6_F2);
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctToothCounter(items, true, false);

            Assert.AreEqual(1, counters.Count);
            Assert.AreEqual(1, counters[0].Counter);
            Assert.AreEqual(44, counters[0].Behandler);
        }

        [Test]
        public void testDistinctToothCounterOneInterventionTwoTeeth()
        {
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            // One intervention can cover several locations: here the whole of tooth 6 and a face
            // of tooth 7, which count as two distinct teeth.
            intervention.Location = new LocationReference(
                new int[]{TestJournalManager.CONST_6, TestJournalManager.CONST_7_F1});
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctToothCounter(items, true, false);

            Assert.AreEqual(1, counters.Count);
            Assert.AreEqual(2, counters[0].Counter);
            Assert.AreEqual(44, counters[0].Behandler);
        }

        [Test]
        public void testDistinctToothCounterAllKindsOfTeeth()
        {
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            // With both flags true, CONST_6 and CONST_05_F1 are both admitted. This gives one
            // entry with Counter 2 for user 44.
            intervention.Location = new LocationReference(
                new int[]{TestJournalManager.CONST_6, TestJournalManager.CONST_05_F1});
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctToothCounter(items, true, true);

            Assert.AreEqual(1, counters.Count);
            Assert.AreEqual(2, counters[0].Counter);
            Assert.AreEqual(44, counters[0].Behandler);
        }

        [Test]
        public void testDistinctToothCounterOneInterventionTwoDifferentFacesOnDifferentTeeth()
        {
            // Faces on two different teeth, spread over two interventions by the same user, are
            // combined into one entry with Counter 2.
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(new int[] { TestJournalManager.CONST_6_F2 });
            items.Add(intervention);

            intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(new int[] { TestJournalManager.CONST_7_F1 });
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctToothCounter(items, true, false);

            Assert.AreEqual(1, counters.Count);
            Assert.AreEqual(2, counters[0].Counter);
            Assert.AreEqual(44, counters[0].Behandler);
        }

        [Test]
        public void testDistinctToothCounterMultipleResultsOnDifferentDentists()
        {
            // Different documenting users get separate entries, each counting their own teeth.
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(new int[] { TestJournalManager.CONST_6_F2 });
            items.Add(intervention);

            intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 55;
            intervention.Location = new LocationReference(new int[] { TestJournalManager.CONST_7_F1 });
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctToothCounter(items, true, false);

            // The assertions read entries by position and expect 44 before 55, the order in which
            // the items were added. Changing the order of the result list would break this test.
            Assert.AreEqual(2, counters.Count);
            Assert.AreEqual(1, counters[0].Counter);
            Assert.AreEqual(44, counters[0].Behandler);
            Assert.AreEqual(1, counters[1].Counter);
            Assert.AreEqual(55, counters[1].Behandler);
        }

        [Test]
        public void testDistinctFaceCounterOneInterventionOneFace()
        {
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            // A single face location counts as one face for user 44.
            intervention.Location = new LocationReference(TestJournalManager.CONST_6_F1);
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctFacesCounter(items, true, false);

            Assert.AreEqual(1, counters.Count);
            Assert.AreEqual(1, counters[0].Counter);
            Assert.AreEqual(44, counters[0].Behandler);
        }

        [Test]
        public void testDistinctFaceCounterOneInterventionTwoFacesSameTooth()
        {
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            // Two different faces of the same tooth count as 2 here. In the tooth counter, F1 and
            // F2 on tooth 6 count as 1.
            intervention.Location = new LocationReference(
                new int[]{TestJournalManager.CONST_6_F1, TestJournalManager.CONST_6_F2});
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctFacesCounter(items, true, false);

            Assert.AreEqual(1, counters.Count);
            Assert.AreEqual(2, counters[0].Counter);
            Assert.AreEqual(44, counters[0].Behandler);
        }

        [Test]
        public void testDistinctFaceCounterOneInterventionTwoFacesDifferentTeeth()
        {
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            // Faces on different teeth within one intervention count separately, giving 2.
            intervention.Location = new LocationReference(
                new int[] { TestJournalManager.CONST_6_F1, TestJournalManager.CONST_7_F1 });
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctFacesCounter(items, true, false);

            Assert.AreEqual(1, counters.Count);
            Assert.AreEqual(2, counters[0].Counter);
            Assert.AreEqual(44, counters[0].Behandler);
        }

        [Test]
        public void testDistinctFaceCounterTwoInterventionTwoFacesDifferentTeeth()
        {
            // The same two faces as the previous test, now split over two interventions. They are
            // still merged into one entry for user 44 with Counter 2.
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(
                new int[] { TestJournalManager.CONST_6_F1 });
            items.Add(intervention);

            intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(
                    new int[] { TestJournalManager.CONST_7_F1 });
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctFacesCounter(items, true, false);

            Assert.AreEqual(1, counters.Count);
            Assert.AreEqual(2, counters[0].Counter);
            Assert.AreEqual(44, counters[0].Behandler);
        }

        [Test]
        public void testDistinctFaceCounterTwoInterventionsSameFace()
        {
            // The same face recorded twice by the same user collapses to a single counted face.
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(
                    new int[] { TestJournalManager.CONST_6_F1 });
            items.Add(intervention);

            intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(
                    new int[] { TestJournalManager.CONST_6_F1 });
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctFacesCounter(items, true, false);

            Assert.AreEqual(1, counters.Count);
            Assert.AreEqual(1, counters[0].Counter);
            Assert.AreEqual(44, counters[0].Behandler);
        }

        [Test]
        public void testDistinctFaceCounterOneInterventionOnRoot()
        {
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            // A root location has no face, so the face counter produces no entry.
            intervention.Location = new LocationReference(
                    TestJournalManager.CONST_6_ROOT1);
            items.Add(intervention);
            
            List<StatResultItem> counters = Counters.DistinctFacesCounter(items, true, false);

            Assert.AreEqual(0, counters.Count);
        }

        [Test]
        public void testDistinctFaceCounterOneInterventionOnWholeTooth()
        {
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            // A whole-tooth location is not counted as a face. This is the opposite of the tooth
            // counter, where CONST_6 counts as 1.
            intervention.Location = new LocationReference(
                    TestJournalManager.CONST_6);
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctFacesCounter(items, true, false);

            Assert.AreEqual(0, counters.Count);
        }

        [Test]
        public void testDistinctFaceCounterOneInterventionOnTissue()
        {
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            // A tissue location gives no entry in the face counter either.
            intervention.Location = new LocationReference(
                    TestJournalManager.CONST_6_TISSUE);
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctFacesCounter(items, true, false);

            Assert.AreEqual(0, counters.Count);
        }
        
        [Test]
        public void testDistinctFaceCounterOneInterventionOnTwoSubfacesOfSameFace()
        {
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            // Two subfaces of face F1 are reduced to that face, so the count is 1 rather than 2.
            intervention.Location = new LocationReference(
                    new int[]{TestJournalManager.CONST_6_F1_SF1, TestJournalManager.CONST_6_F1_SF2});
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctFacesCounter(items, true, false);

            Assert.AreEqual(1, counters.Count);
            Assert.AreEqual(1, counters[0].Counter);
            Assert.AreEqual(44, counters[0].Behandler);
        }

        [Test]
        public void testSimpleCounter()
        {
            // Both items have the same user and the same subface locations, so any counter that
            // removes duplicates would merge them.
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(
                new int[] { TestJournalManager.CONST_6_F1_SF1, TestJournalManager.CONST_6_F1_SF2 });
            items.Add(intervention);

            intervention = cbm.createInterventionItem();
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(
                new int[] { TestJournalManager.CONST_6_F1_SF1, TestJournalManager.CONST_6_F1_SF2 });
            items.Add(intervention);

            Assert.AreEqual(2, items.Count, "demodate was not correct");
            // SimpleCounter is expected to keep both items as separate entries. The assertion
            // checks the number of entries, not their Counter values.
            List<StatResultItem> counters = Counters.SimpleCounter(items);

            Assert.AreEqual(2, counters.Count, "simple counter did not count correct");
        }

        public void testDistinctSKSByPatientOneSksCode()
        {
            // One intervention with a single SKS code is expected to give one entry with Counter 1
            // for user 44. It sits on a tissue location, which the tooth and face counters reject.
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.SKSCode = "BEOA01";
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(TestJournalManager.CONST_6_TISSUE);
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctSKSByPatient(items);

            Assert.AreEqual(1, counters.Count);
            Assert.AreEqual(1, counters[0].Counter);
            Assert.AreEqual(44, counters[0].Behandler);
        }

        public void testDistinctSKSByPatientTwoSksCodes()
        {
            // Two different SKS codes by the same user are expected to give one entry with Counter
            // 2.
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.SKSCode = "BEOA01";
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(TestJournalManager.CONST_6_TISSUE);
            items.Add(intervention);

            intervention = cbm.createInterventionItem();
            intervention.SKSCode = "BEOA02";
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(TestJournalManager.CONST_6_TISSUE);
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctSKSByPatient(items);

            Assert.AreEqual(1, counters.Count);
            Assert.AreEqual(2, counters[0].Counter);
            Assert.AreEqual(44, counters[0].Behandler);
        }

        [Test]
        public void testDistinctSKSByPatientTwoInterventionSameSKSCode()
        {
            // The same SKS code appears on a tissue location and on a root location. This still
            // counts once, because the code decides the count and the location does not.
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.SKSCode = "BEOA01";
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(TestJournalManager.CONST_6_TISSUE);
            items.Add(intervention);

            intervention = cbm.createInterventionItem();
            intervention.SKSCode = "BEOA01";
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(TestJournalManager.CONST_6_ROOT1);
            items.Add(intervention);

            List<StatResultItem> counters = Counters.DistinctSKSByPatient(items);

            Assert.AreEqual(1, counters.Count);
            Assert.AreEqual(1, counters[0].Counter);
            Assert.AreEqual(44, counters[0].Behandler);
        }

        [Test]
        public void testDistinctSKSByPatientEmptySet()
        {
            // Empty input gives an empty list, not null.
            List<StatResultItem> counters = Counters.DistinctSKSByPatient(new List<JournalBaseItem>());
            Assert.AreEqual(0, counters.Count);
        }

        [Test]
        public void testDistinctSKSByPatientOneSKSCodeTwoDentists()
        {
            // User 55 is added before 44 and both use the same code.
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.SKSCode = "BEOA01";
            intervention.Status.Documented.UserId = 55;
            intervention.Location = new LocationReference(TestJournalManager.CONST_6_TISSUE);
            items.Add(intervention);

            intervention = cbm.createInterventionItem();
            intervention.SKSCode = "BEOA01";
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(TestJournalManager.CONST_6_ROOT1);
            items.Add(intervention);

            // Only one entry comes back, credited to 55, the first user with that code; 44 gets no
            // entry.
            List<StatResultItem> counters = Counters.DistinctSKSByPatient(items);

            Assert.AreEqual(1, counters.Count);
            Assert.AreEqual(1, counters[0].Counter);
            Assert.AreEqual(55, counters[0].Behandler);
        }

        [Test]
        public void testDistinctSKSByPatientTwoSKSCodesTwoDentists()
        {
            // Each code is recorded by a different user.
            List<JournalBaseItem> items = new List<JournalBaseItem>();
            InterventionItem intervention = cbm.createInterventionItem();
            intervention.SKSCode = "BEOA01";
            intervention.Status.Documented.UserId = 55;
            intervention.Location = new LocationReference(TestJournalManager.CONST_6_TISSUE);
            items.Add(intervention);

            intervention = cbm.createInterventionItem();
            intervention.SKSCode = "BEOA02";
            intervention.Status.Documented.UserId = 44;
            intervention.Location = new LocationReference(TestJournalManager.CONST_6_ROOT1);
            items.Add(intervention);

            // Two entries are expected, each with Counter 1, in the order the codes first appear:
            // 55 and then 44.
            List<StatResultItem> counters = Counters.DistinctSKSByPatient(items);

            Assert.AreEqual(2, counters.Count);
            Assert.AreEqual(1, counters[0].Counter);
            Assert.AreEqual(55, counters[0].Behandler);
            Assert.AreEqual(1, counters[1].Counter);
            Assert.AreEqual(44, counters[1].Behandler);
        }

    }
    
}
