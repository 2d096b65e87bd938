/*
 * Configures the weight-over-height chart for ages 0 to 2, returning its label and a
 * reference-line CSV picked with isBoy().
 */
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators {
    public class WeightOverHeight0To2ChartGenerator : AbstractWeightOverHeightChartGenerator {
        /// <summary>
        /// Forwards the child and the reference-line provider to the two-argument
        /// weight-over-height base constructor.
        /// </summary>
        public WeightOverHeight0To2ChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider) : base(childObj, referenceLinesProvider) {
        }

        public override string getName() {
            return "Vægt/Højde (0-2 år)";
        }

        public override string getReferenceLineResourceFileName() {
            return isBoy() ? "BOYS-WeightOverHeight-00-02.csv" : "GIRLS-WeightOverHeight-00-02.csv";
        }
    }
}
