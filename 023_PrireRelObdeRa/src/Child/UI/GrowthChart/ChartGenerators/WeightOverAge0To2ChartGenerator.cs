/*
 * Weight-over-age chart for ages 0 to 2. It does not override the y value or the filtering, so
 * both come from its base class. getXValue uses the month scale, with one major x step per month,
 * shifting the date by PrematureOffset days when doOffset is set. The reference file is chosen by
 * sex.
 */
using PrireRel.Framework;
using PrireRel.ObdeRa.Child.BM.GrowthChart;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators {
    public class WeightOverAge0To2ChartGenerator : AbstractWeightOverAgeChartGenerator {
        public WeightOverAge0To2ChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider,
            int prematureOffset)
            : base(childObj, referenceLinesProvider, prematureOffset) {}

        public override string getName() {
            return Constants.WeightOverAge0To2;
        }

        public override string getReferenceLineResourceFileName() {
            if (isBoy()) {
                return "BOYS-WeightOverAge-00-02.csv";
            }
            return "GIRLS-WeightOverAge-00-02.csv";
        }

        public override double getXValue(JournalSchemaGrowthChartDataObject data, bool doOffset) {
            return CalcByMonthScale(data, (doOffset) ? PrematureOffset : 0);
        }
    }
}
