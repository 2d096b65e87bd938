/*
 * Configures the weight-over-age chart for ages 5 to 18, returning a constant label and a
 * reference-line CSV name chosen by isBoy().
 */
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators {
    public class WeightOverAge5To18ChartGenerator : AbstractWeightOverAgeChartGenerator {
        /// <summary>
        /// Hands the child and provider to the base constructor along with a third argument of 0.
        /// </summary>
        public WeightOverAge5To18ChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider) : base(childObj, referenceLinesProvider,0) {
        }

        public override string getName() {
            return "Vægt/Alder (5-18 år)";
        }

        public override string getReferenceLineResourceFileName() {
            return isBoy() ? "BOYS-WeightOverAge-05-18.csv" : "GIRLS-WeightOverAge-05-18.csv";
        }
    }
}
