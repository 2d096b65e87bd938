/*
 * Height-over-age chart for the first half year. It does not override the y value or the
 * filtering, so both come from its base class. Each measurement is placed on the week scale,
 * shifted by PrematureOffset days when doOffset is set. The boys' or girls' reference file is
 * chosen by the child's sex.
 */
using PrireRel.ObdeRa.Child.BM.GrowthChart;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators {
    public class HeightOverAge0To05ChartGenerator : AbstractHeightOverAgeChartGenerator {
        public HeightOverAge0To05ChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider,
            int prematureOffset)
            : base(childObj, referenceLinesProvider, prematureOffset) {}

        public override double getXValue(JournalSchemaGrowthChartDataObject data, bool doOffset) {
            return CalcByWeekScale(data, (doOffset) ? PrematureOffset : 0);
        }

        public override string getName() {
            return Constants.HeightOverAge0To6Months;
        }

        public override string getReferenceLineResourceFileName() {
            if (isBoy()) {
                return "BOYS-HeightOverAge-00-005.csv";
            }
            return "GIRLS-HeightOverAge-00-005.csv";
        }
    }
}
