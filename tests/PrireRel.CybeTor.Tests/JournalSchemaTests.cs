using NUnit.Framework;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;

namespace PrireRel.CybeTor.Tests
{
    /// <summary>
    /// The journal's schemas as they are stored and read back.
    /// </summary>
    [TestFixture]
    public class JournalSchemaTests
    {
        [Test]
        public void APocheChartReadsBackWithItsDate()
        {
            PatientPocheDataObject chart = PatientPocheDataObject.CreateInstance((PatientPocheDataObject)null);

            PatientPocheDataObject back = (PatientPocheDataObject)DataSerializer.Deserialize(DataSerializer.Serialize(chart));

            Assert.AreEqual(chart.Date.Value, back.Date.Value);
        }
    }
}
