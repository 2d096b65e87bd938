using System;
using System.Collections.Generic;
using NUnit.Framework;
using PrireRel.ObdeRa.Child.BM.GrowthChart;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators;

namespace PrireRel.ObdeRa.Tests
{
    [TestFixture]
    public class GrowthChartTests
    {
        [Test]
        public void TwoWeighingsBecomeTwoPointsInDateOrderOnTheMonthScale()
        {
            ChildObject child = new ChildObject();
            child.Cpr = "1503244019";
            child.Gender = (int)Gender.Boy;
            // The generator takes the child whose CPR number gives the birth day that the ages on
            // the chart's month scale are measured from.
            WeightOverAge0To2ChartGenerator generator = new WeightOverAge0To2ChartGenerator(child, new ResourceFileBasedReferenceLinesProvider(), 0);

            List<JournalSchemaGrowthChartDataObject> measurements = new List<JournalSchemaGrowthChartDataObject>
            {
                new JournalSchemaGrowthChartDataObject { MeassurementDate = new DateTime(2024, 5, 15), WeightInKg = 5.6 },
                new JournalSchemaGrowthChartDataObject { MeassurementDate = new DateTime(2024, 4, 15), WeightInKg = 4.5 }
            };
            // The weighings are given later one first; the asserts expect the earlier one at index
            // 0, one month after birth, and the later one at two months, each with its own weight
            // as Y.
            var points = generator.setData(measurements, false);

            Assert.That(points.Count, Is.EqualTo(2));
            // The month values are fractional doubles, so X is compared within a small tolerance
            // while Y is compared exactly.
            Assert.That(points[0].X, Is.EqualTo(1.0).Within(1e-9));
            Assert.That(points[0].Y, Is.EqualTo(4.5));
            Assert.That(points[1].X, Is.EqualTo(2.0).Within(1e-9));
            Assert.That(points[1].Y, Is.EqualTo(5.6));
        }
    }
}
