using System;
using System.Collections;
using System.Globalization;
using System.Threading;
using NUnit.Framework;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.UI.GrowthChart.ChartGenerators;
using PrireRel.Framework;
using ZedGraph;

namespace PrireRel.CybeTor.Tests
{
    /// <summary>
    /// The growth chart's points: heights over age in years, oldest first, without the entries
    /// that have no height.
    /// </summary>
    [TestFixture]
    public class GrowthChartTests
    {
        private const string Cpr = "0101104001";

        private static GrowthChartDataObject Entry(DateTime date, double height)
        {
            GrowthChartDataObject entry = new GrowthChartDataObject();
            entry.MeasurementDate = date;
            entry.HeightInCm = height;
            return entry;
        }

        [Test]
        public void HeightPointsAreSortedByDateAndSkipMissingHeights()
        {
            DateTime born = AgeCalculator.CprToDate(Cpr);
            HeightOverAge0to18ChartGenerator generator = new HeightOverAge0to18ChartGenerator(Cpr);

            generator.setData(new ArrayList
            {
                Entry(born.AddMonths(30), 92.0),
                Entry(born.AddMonths(18), 0),
                Entry(born.AddMonths(12), 75.5),
            });
            IPointList points = generator.getDataLine().Points;

            Assert.AreEqual(2, points.Count);
            Assert.AreEqual(1.0, points[0].X);
            Assert.AreEqual(75.5, points[0].Y);
            Assert.AreEqual(2.5, points[1].X);
            Assert.AreEqual(92.0, points[1].Y);
            Assert.IsTrue(generator.isBoy());
        }

        /// <summary>
        /// A height is stored with a dot and read back as it was, under the da-DK UI culture the
        /// client sets (Main.vb) on a machine whose own culture is en-US.
        /// </summary>
        [Test]
        public void AStoredHeightReadsBackUnderTheClientsUiCulture()
        {
            CultureInfo culture = Thread.CurrentThread.CurrentCulture, uiCulture = Thread.CurrentThread.CurrentUICulture;
            try
            {
                Thread.CurrentThread.CurrentCulture = new CultureInfo("en-US");
                Thread.CurrentThread.CurrentUICulture = new CultureInfo("da-DK");
                ResultItem result = new ResultItem { SKSCode = "TMTDJA", GepjId = -1 };
                result.addDouble("TMTDJA001", 152.5);

                Assert.AreEqual(152.5, GrowthChartDataObject.FromResult(result).HeightInCm);
            }
            finally
            {
                Thread.CurrentThread.CurrentCulture = culture;
                Thread.CurrentThread.CurrentUICulture = uiCulture;
            }
        }
    }
}
