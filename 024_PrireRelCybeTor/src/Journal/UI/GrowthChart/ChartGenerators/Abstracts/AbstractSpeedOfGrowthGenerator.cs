/*
 * An age-based generator that keeps only measurements with a nonzero height and plots each at y =
 * 0. A subclass must override getYValue to plot a real value, as SpeedOfGrowthChartGenerator does.
 */
namespace PrireRel.CybeTor.Journal.UI.GrowthChart.ChartGenerators.Abstracts
{
    public class AbstractSpeedOfGrowthGenerator : AbstractAgeBasedChartGenerator
    {
        /// <summary>
        /// 
        /// </summary>
        /// <param name="cpr"></param>
        /// <param name="boyFile"></param>
        /// <param name="girlFile"></param>
        public AbstractSpeedOfGrowthGenerator(string cpr, string boyFile, string girlFile) : base(cpr, boyFile, girlFile)
        {            
        }

        /// <summary>
        /// 
        /// </summary>
        /// <param name="data"></param>
        /// <returns></returns>
        public override bool include(GrowthChartDataObject data)
        {
            // A height of 0 is what FromResult leaves when no height value was stored, so such
            // entries are left out.
            if (data.HeightInCm == 0)
            {
                return false;
            }
            return base.include(data);
        }

        /// <summary>
        /// 
        /// </summary>
        /// <param name="data"></param>
        /// <returns></returns>
        public override double getYValue(GrowthChartDataObject data)
        { 
            return 0;
        }
    }
}
