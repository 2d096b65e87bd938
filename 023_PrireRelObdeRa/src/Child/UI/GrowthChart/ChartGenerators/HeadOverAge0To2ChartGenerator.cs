/*
 * Plots head circumference against age for the 0-2 year chart. include keeps only measurements
 * with a nonzero head circumference, getYValue reads that circumference, and getXValue places the
 * point on the month scale. The boys' or girls' reference file is chosen by the child's sex.
 */
using System;
using PrireRel.ObdeRa.Child.BM.GrowthChart;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators {
    public class HeadOverAge0To2ChartGenerator : AbstractAgeBasedChartGenerator {
        public HeadOverAge0To2ChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider,
                                             int prematureOffset)
            : base(childObj, referenceLinesProvider, prematureOffset) {}

        public override Boolean include(JournalSchemaGrowthChartDataObject data) {
            // A value of 0 (or ±Double.Epsilon) counts as no measurement and is left off the
            // chart.
            return Math.Abs(data.HeadCircumference) > Double.Epsilon;
        }

        public override double getYValue(JournalSchemaGrowthChartDataObject data) {
            return data.HeadCircumference;
        }

        public override double getXValue(JournalSchemaGrowthChartDataObject data, bool doOffset) {
            // When doOffset is set, the date is shifted by PrematureOffset days; otherwise no
            // shift is applied.
            return CalcByMonthScale(data, (doOffset) ? PrematureOffset : 0);
        }

        public override string getName() {
            return Constants.HeadOverAge0To2;
        }

        public override string getReferenceLineResourceFileName() {
            if (isBoy()) {
                return "BOYS-HeadOverAge-00-02.csv";
            }
            return "GIRLS-HeadOverAge-00-02.csv";
        }
    }
}
