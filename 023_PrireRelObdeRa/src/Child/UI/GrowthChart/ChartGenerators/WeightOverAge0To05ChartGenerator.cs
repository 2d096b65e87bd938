/*
 * Weight-over-age chart for the first half year. It does not override the y value or the
 * filtering, so both come from its base class. getXValue uses the week scale, shifting the date by
 * PrematureOffset days only when doOffset is set. The boys' or girls' reference file is chosen by
 * the child's sex.
 */
using PrireRel.ObdeRa.Child.BM.GrowthChart;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators {
    public class WeightOverAge0To05ChartGenerator : AbstractWeightOverAgeChartGenerator {
        public WeightOverAge0To05ChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider,
            int prematureOffset)
            : base(childObj, referenceLinesProvider, prematureOffset) {}

        public override string getName() {
            return Constants.WeightOverAge0To6Months;
        }

        public override string getReferenceLineResourceFileName() {
            if (isBoy()) {
                return "BOYS-WeightOverAge-00-005.csv";
            }
            return "GIRLS-WeightOverAge-00-005.csv";
        }

        public override double getXValue(JournalSchemaGrowthChartDataObject data, bool doOffset) {
            return CalcByWeekScale(data, (doOffset) ? PrematureOffset : 0);
        }
    }
}
