/*
 * Height-over-age chart for ages 0 to 2. It does not override the y value or the filtering, so
 * both come from its base class. Each measurement is placed on the month scale, with each month
 * one major x step, shifted by PrematureOffset days when doOffset is set. The reference file is
 * chosen by sex.
 */
using PrireRel.ObdeRa.Child.BM.GrowthChart;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators {
    public class HeightOverAge0To2ChartGenerator : AbstractHeightOverAgeChartGenerator {
        public HeightOverAge0To2ChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider,
            int prematureOffset)
            : base(childObj, referenceLinesProvider, prematureOffset) {
        }

        public override double getXValue(JournalSchemaGrowthChartDataObject data, bool doOffset) {
            return CalcByMonthScale(data, (doOffset) ? PrematureOffset : 0);
        }

        public override string getName() {
            return Constants.HeightOverAge0To2;
        }

        public override string getReferenceLineResourceFileName() {
            if (isBoy()) {
                return "BOYS-HeightOverAge-00-02.csv";
            }
            return "GIRLS-HeightOverAge-00-02.csv";
        }
    }
}
