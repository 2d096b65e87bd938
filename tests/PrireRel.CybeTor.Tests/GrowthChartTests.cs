using System;
using System.Collections;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Threading;
using NUnit.Framework;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.UI.GrowthChart;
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
        /// An entry edited (M4016_1) with a height that is not a number is refused in words, and
        /// keeps its date and height.
        /// </summary>
        [Test]
        public void AHeightThatIsNoNumberIsRefusedAndTheEntryKept()
        {
            GrowthChartDataObject measured = Entry(new DateTime(2020, 3, 1), 120.0);
            using (ctrlEditGrowthChartEntry edit = new ctrlEditGrowthChartEntry())
            {
                edit.GrowthChartObject = measured;
                edit.dateTimePicker1.Value = new DateTime(2021, 3, 1);
                edit.textBoxHeight.Text = "abc";
                // The box's text (Mono's UIAMessage) is read and closed from its own message loop.
                string shownText = null;
                System.Windows.Forms.Timer ok = new System.Windows.Forms.Timer { Interval = 100 };
                ok.Tick += delegate { foreach (System.Windows.Forms.Form box in System.Windows.Forms.Application.OpenForms.Cast<System.Windows.Forms.Form>().Where(f => f.GetType().Name == "MessageBoxForm").ToList()) { ok.Stop(); shownText = (string)box.GetType().GetProperty("UIAMessage", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(box); box.DialogResult = System.Windows.Forms.DialogResult.OK; } };
                ok.Start();

                GrowthChartDataObject read = edit.GrowthChartObject;
                ok.Stop();

                Assert.IsNull(read);
                Assert.AreEqual("Højden skal være et tal.", shownText);
                Assert.AreEqual(new DateTime(2020, 3, 1), measured.MeasurementDate);
                Assert.AreEqual(120.0, measured.HeightInCm);
            }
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
