/*
 * Chart generator for head circumference of premature children on a 24-to-42-week scale. Only
 * measurements with a nonzero head circumference become points; y is that circumference and x
 * comes from CalcByPrematureWeekScale on the measurement date with the generator's
 * PrematureOffset. isBoy picks the GIRLS or BOYS reference file, and the separate premature-offset
 * curve is turned off.
 */
using System;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.BM.GrowthChart;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators
{
    public class HeadOverAge0024to0042ChartGenerator : Abstracts.AbstractAgeBasedChartGenerator
    {
        public HeadOverAge0024to0042ChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider, int prematureOffset)
            : base(childObj, referenceLinesProvider, prematureOffset)
        { }

        /// <summary>
        /// Comparing the absolute value against double.Epsilon treats 0 as a missing measurement,
        /// so such rows get no point.
        /// </summary>
        public override bool include(JournalSchemaGrowthChartDataObject data)
        {
            return (Math.Abs(data.HeadCircumference) > double.Epsilon);
        }

        public override Double getYValue(JournalSchemaGrowthChartDataObject data)
        {
            return data.HeadCircumference;
        }

        public override double getXValue(JournalSchemaGrowthChartDataObject data, bool doOffset)
        {
            return CalcByPrematureWeekScale(data.MeassurementDate, PrematureOffset);
        }

        public override String getName()
        {
            return "Hoved/Alder Præ. (24-42 uger)";
        }

        public override String getReferenceLineResourceFileName()
        {
            if (!isBoy())
            {
                return "GIRLS-HeadOverAge-0024-0042.csv";
            }
            return "BOYS-HeadOverAge-0024-0042.csv";
        }

        public override bool ShowPrematureOffsetAsReference => false;
    }
}
