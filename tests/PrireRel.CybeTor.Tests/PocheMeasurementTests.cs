/*
 * Exercises the Measurements indexer's MeasurementChanged event and PocheUtils' conversion between
 * pixels and millimetres.
 */
using System.Collections.Generic;
using NUnit.Framework;
using PrireRel.CybeTor.Journal.UI.PocheSchema;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;

namespace PrireRel.CybeTor.Tests
{
    /// <summary>
    /// The Poche (periodontal) chart's measurements: changes are announced outside an update
    /// block only, and pixels map to millimetres at 5 px per mm.
    /// </summary>
    [TestFixture]
    public class PocheMeasurementTests
    {
        [Test]
        public void OnlyRealChangesOutsideAnUpdateAreAnnounced()
        {
            Measurements measurements = new Measurements();
            List<string> changed = new List<string>();
            measurements.MeasurementChanged += (sender, e) => changed.Add(e.key + "=" + e.value);
            // One boxed instance is assigned twice, so the second assignment stores an identical
            // value.
            object four = 4;

            measurements["17"] = four;
            // Repeating the same value adds no second "17=4" entry.
            measurements["17"] = four;
            measurements.BeginUpdate();
            // Set inside BeginUpdate/EndUpdate: no event fires, not even at EndUpdate, yet the
            // value is stored (checked below).
            measurements["16"] = 3;
            measurements.EndUpdate();
            measurements["15"] = 2;

            CollectionAssert.AreEqual(new[] { "17=4", "15=2" }, changed);
            Assert.AreEqual(3, measurements["16"]);
        }

        [Test]
        public void PixelsMapToWholeMillimetres()
        {
            // 7 px is 1.4 mm and gives 1.
            Assert.AreEqual(1, PocheUtils.MapPixel2MM(7));
            Assert.AreEqual(5, PocheUtils.MapMM2Pixels(1));
            // 4 px is 0.8 mm and gives 0, so the fraction is dropped rather than rounded.
            Assert.AreEqual(0, PocheUtils.MapPixel2MM(4));
        }
    }
}
