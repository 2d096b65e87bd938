/*
 * Configures the weight-over-height chart for ages 0 to 5, supplying a fixed label and a
 * reference-line CSV name based on isBoy().
 */
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators {
    public class WeightOverHeight0To5ChartGenerator : AbstractWeightOverHeightChartGenerator {
        /// <summary>
        /// Passes both arguments straight to the base constructor, which takes no third value.
        /// </summary>
        public WeightOverHeight0To5ChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider) : base(childObj, referenceLinesProvider) {
        }

        public override string getName() {
            return "Vægt/Højde (0-5 år)";
        }

        public override string getReferenceLineResourceFileName() {
            // Only the range suffix 00-05 separates these names from those of the 0-2 and 0-1/2
            // variants.
            return isBoy() ? "BOYS-WeightOverHeight-00-05.csv" : "GIRLS-WeightOverHeight-00-05.csv";
        }
    }
}
