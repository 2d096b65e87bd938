/*
 * Configures the height-over-age chart for ages 0 to 5: it supplies a fixed label and picks the
 * boy or girl reference-line CSV from isBoy().
 */
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators {
    public class HeightOverAge0To5ChartGenerator : AbstractHeightOverAgeChartGenerator {
        /// <summary>
        /// Passes the child and the provider on unchanged, with 0 as the base constructor's third
        /// argument.
        /// </summary>
        public HeightOverAge0To5ChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider) : base(childObj, referenceLinesProvider,0) {
        }

        public override string getName() {
            return "Højde/Alder (0-5 år)";
        }

        public override string getReferenceLineResourceFileName() {
            return isBoy() ? "BOYS-HeightOverAge-00-05.csv" : "GIRLS-HeightOverAge-00-05.csv";
        }
    }
}
