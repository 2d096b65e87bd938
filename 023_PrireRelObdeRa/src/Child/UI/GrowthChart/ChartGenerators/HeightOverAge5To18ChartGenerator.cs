/*
 * Configures the height-over-age chart for ages 5 to 18, giving a fixed label and a reference-line
 * CSV name that depends on isBoy().
 */
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators {
    public class HeightOverAge5To18ChartGenerator : AbstractHeightOverAgeChartGenerator {
        /// <summary>
        /// Forwards both arguments to the base constructor, with 0 as the third argument, just as
        /// the 0-5 variant does.
        /// </summary>
        public HeightOverAge5To18ChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider) : base(childObj, referenceLinesProvider,0) {
        }

        public override string getName() {
            return "Højde/Alder (5-18 år)";
        }

        public override string getReferenceLineResourceFileName() {
            // If isBoy() is false, the GIRLS file is returned, so every other case falls to that
            // branch.
            return isBoy() ? "BOYS-HeightOverAge-05-18.csv" : "GIRLS-HeightOverAge-05-18.csv";
        }
    }
}
