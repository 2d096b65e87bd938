/*
 * Round-trips four parent schema data objects (alcohol, Brilato, EPDS and WHO-5) through their
 * journal intervention results. Each object is saved with reasons, referral and a reasons text,
 * and the test checks that both flags come back. ReadBack takes the results of a filled object
 * with getJournalInterventionResults and loads them into a new instance of the requested type with
 * setFromResult. The alcohol and Brilato flags are compared as bool values, while the EPDS and
 * WHO-5 flags are read through an IsTrue member.
 */
using NUnit.Framework;
using PrireRel.Journal;
using PrireRel.ObdeRa.Parent.BM.AlcoholSchema;
using PrireRel.ObdeRa.Parent.BM.BrilatoSchema;
using PrireRel.ObdeRa.Parent.BM.EPDSSchema;
using PrireRel.ObdeRa.Parent.BM.WellBeingSchema;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// The parent schemas' data objects, saved to journal results and read back, as a reopened form
    /// reads them.
    /// </summary>
    [TestFixture]
    public class ParentSchemaTests
    {
        private static T ReadBack<T>(JournalSchemaDataObject saved) where T : JournalSchemaDataObject, new()
        {
            // The saved object is flagged as changed before its results are taken.
            saved.hasChanges = true;
            T loaded = new T();
            // The loaded object comes from the parameterless constructor, so every value it
            // reports comes from the result list alone.
            loaded.setFromResult(saved.getJournalInterventionResults());
            return loaded;
        }

        [Test]
        public void ReasonsAndReferralSavedTogetherAreBothReadBack()
        {
            // The reasons text is set together with both flags, but only the two flags are
            // asserted.
            AlcoholJournalSchemaDataObject alcohol = ReadBack<Alcohol1JournalSchemaDataObject>(
                new Alcohol1JournalSchemaDataObject { AlcoholSummarizeReasons = true, AlcoholSummarizeReference = true, AlcoholSummarizeReasonsText = "syg" });
            Assert.AreEqual(true, alcohol.AlcoholSummarizeReasons, "alcohol: reasons");
            Assert.AreEqual(true, alcohol.AlcoholSummarizeReference, "alcohol: referral");

            BrilatoJournalSchemaDataObject brilato = ReadBack<Brilato1JournalSchemaDataObject>(
                new Brilato1JournalSchemaDataObject { BrilatoSummarizeReasons = true, BrilatoSummarizeReference = true, BrilatoSummarizeReasonsText = "syg" });
            Assert.AreEqual(true, brilato.BrilatoSummarizeReasons, "Brilato: reasons");
            Assert.AreEqual(true, brilato.BrilatoSummarizeReference, "Brilato: referral");

            EPDSJournalSchemaDataObject epds = ReadBack<EPDSJournalSchemaDataObject>(
                new EPDSJournalSchemaDataObject { EPDSSummarizeReasons = true, EPDSSummarizeReference = true, EPDSSummarizeReasonsText = "syg" });
            // EPDS and WHO-5 expose these flags as a type with an IsTrue member rather than as
            // bool, which is why these asserts differ from the two pairs above.
            Assert.IsTrue(epds.EPDSSummarizeReasons.IsTrue, "EPDS: reasons");
            Assert.IsTrue(epds.EPDSSummarizeReference.IsTrue, "EPDS: referral");

            WellBeingJournalSchemaDataObject whoFive = ReadBack<WellBeingJournalSchemaDataObject>(
                new WellBeingJournalSchemaDataObject { WHOFiveSummarizeReasons = true, WHOFiveSummarizeReference = true, WHOFiveSummarizeReasonsText = "syg" });
            Assert.IsTrue(whoFive.WHOFiveSummarizeReasons.IsTrue, "WHO-5: reasons");
            Assert.IsTrue(whoFive.WHOFiveSummarizeReference.IsTrue, "WHO-5: referral");
        }
    }
}
