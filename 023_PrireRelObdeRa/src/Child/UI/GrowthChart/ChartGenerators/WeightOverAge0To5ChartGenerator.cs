/*
 * Configures the weight-over-age chart for ages 0 to 5, naming its label and choosing a boy or
 * girl reference-line CSV through the inherited isBoy().
 */
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators {
    public class WeightOverAge0To5ChartGenerator : AbstractWeightOverAgeChartGenerator {
        /// <summary>
        /// Passes 0 as the base constructor's third argument, the same as every over-age generator
        /// here.
        /// </summary>
        public WeightOverAge0To5ChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider) : base(childObj, referenceLinesProvider,0) {
        }

        public override string getName() {
            return "Vægt/Alder (0-5 år)";
        }

        public override string getReferenceLineResourceFileName() {
            return isBoy() ? "BOYS-WeightOverAge-00-05.csv" : "GIRLS-WeightOverAge-00-05.csv";
        }
    }
}
