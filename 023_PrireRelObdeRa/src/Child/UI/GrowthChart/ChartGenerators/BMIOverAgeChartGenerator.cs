/*
 * Supplies two BMI-for-age growth charts, one for ages 0–5 and one for ages 5–18, as subclasses of
 * the age-based chart generator. Each plots BMI computed from a record's weight and height. Each
 * also drops records missing either measurement before the base filter runs, and picks a girls' or
 * boys' reference-line CSV by the child's sex. Only the younger chart overrides the x axis, using
 * a three-month scale.
 */
using System;
using PrireRel.Framework;
using PrireRel.ObdeRa.Child.BM.GrowthChart;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators {

    public class BMIOverAge0To5ChartGenerator : AbstractAgeBasedChartGenerator {

		public BMIOverAge0To5ChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider) : base (childObj, referenceLinesProvider, 0) {

        }

        public override bool include(JournalSchemaGrowthChartDataObject data) {
			// Records with a zero weight or height are left out, since BMI needs both values; only
			// records that pass this check reach the base filter.
			if (data.WeightInKg == 0 || data.HeightInCm == 0) {
				return false;
			}
			
            return base.include(data);
        }

        public override double getXValue(JournalSchemaGrowthChartDataObject data, bool doOffset) {
            // The x value comes from the three-month scale helper, and doOffset is ignored here.
            return CalcBy3MonthsScale(data);
        }

        public override double getYValue(JournalSchemaGrowthChartDataObject data) {
            return GrowthChartUIHelper.CalculateBMI(data);
        }

        public override String getName() {
            return "BMI/Alder (0-5 år)";
        }

        public override String getReferenceLineResourceFileName() {
            // Any child for whom isBoy is false gets the girls' reference table.
            if (!isBoy()) {
                return "GIRLS-BMIOverAge-00-05.csv";
            }
            return "BOYS-BMIOverAge-00-05.csv";
        }
    }

    public class BMIOverAge5To18ChartGenerator : AbstractAgeBasedChartGenerator {

		public BMIOverAge5To18ChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider) : base (childObj, referenceLinesProvider, 0) {

        }

        public override bool include(JournalSchemaGrowthChartDataObject data) {
			if (data.WeightInKg == 0 || data.HeightInCm == 0) {
				return false;
			}
			
            return base.include(data);
        }

        public override double getYValue(JournalSchemaGrowthChartDataObject data) {
			return GrowthChartUIHelper.CalculateBMI(data);
        }

        public override String getName() {
            return "BMI/Alder (5-18 år)";
        }

        public override String getReferenceLineResourceFileName() {
            if (!isBoy()) {
                return "GIRLS-BMIOverAge-05-18.csv";
            }
            return "BOYS-BMIOverAge-05-18.csv";
        }
    }
}
