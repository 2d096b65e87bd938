/*
 * Chart generator for height of premature children on a 24-to-42-week scale. The y value and
 * filtering come from AbstractHeightOverAgeChartGenerator, and this class sets only the x value,
 * display name, reference file and premature-offset flag. x is derived from the measurement date
 * via CalcByPrematureWeekScale with PrematureOffset, and isBoy selects the BOYS or GIRLS file.
 */
using System;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.BM.GrowthChart;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators
{
    public class HeightOverAge0024to0042ChartGenerator : Abstracts.AbstractHeightOverAgeChartGenerator
    {
        public HeightOverAge0024to0042ChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider, int prematureOffset)
            : base(childObj, referenceLinesProvider, prematureOffset)
        {}

        public override double getXValue(JournalSchemaGrowthChartDataObject data, bool doOffset)
        {
            return CalcByPrematureWeekScale(data.MeassurementDate, PrematureOffset);
        }

        public override String getName()
        {
            return "Højde/Alder Præ. (24-42 uger)";
        }

        public override String getReferenceLineResourceFileName()
        {
            if (!isBoy())
            {
                return "GIRLS-HeightOverAge-0024-0042.csv";
            }
            return "BOYS-HeightOverAge-0024-0042.csv";
        }

        public override bool ShowPrematureOffsetAsReference => false;
    }
}
