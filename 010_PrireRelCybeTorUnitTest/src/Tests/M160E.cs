/*
 * Searches medicine drug descriptors with the pattern "%"; the result is ignored, so the test
 * passes unless the call throws.
 */
using log4net;
using NUnit.Framework;
using PrireRel.Data.Drug;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.UnitTest.Tests
{
    [TestFixture]
    class M160E :  BaseUIPTest
    {
        [Test]
        public void CheckDrugSearch()
        {
            DataManagerFactory.DrugDataManager.FindDrugDescriptors("%", DrugCatalogues.Medicine);
        }
    }
}
