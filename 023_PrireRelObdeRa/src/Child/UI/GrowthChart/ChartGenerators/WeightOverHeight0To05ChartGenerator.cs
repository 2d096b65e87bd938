/*
 * Configures the weight-over-height chart for the 0 to 1/2 year range, giving a fixed label and a
 * reference-line CSV chosen by isBoy().
 */
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators {
    public class WeightOverHeight0To05ChartGenerator : AbstractWeightOverHeightChartGenerator {
        /// <summary>
        /// Unlike the over-age generators, this calls a two-argument base constructor with no extra
        /// number.
        /// </summary>
        public WeightOverHeight0To05ChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider) : base(childObj, referenceLinesProvider) {
        }

        public override string getName() {
            return "Vægt/Højde (0-1/2 år)";
        }

        public override string getReferenceLineResourceFileName() {
            // The file names use the range suffix 00-005, which differs in pattern from the label
            // text 0-1/2.
            return isBoy() ? "BOYS-WeightOverHeight-00-005.csv" : "GIRLS-WeightOverHeight-00-005.csv";
        }
    }
}
