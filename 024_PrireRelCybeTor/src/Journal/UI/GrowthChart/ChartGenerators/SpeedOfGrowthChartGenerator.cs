using System;
using PrireRel.CybeTor.Journal.UI.GrowthChart.ChartGenerators.Abstracts;

namespace PrireRel.CybeTor.Journal.UI.GrowthChart.ChartGenerators
{
		/// <summary>
		/// Summary description for SpeedOfGrowthChartGenerator.
		/// </summary>
		public class SpeedOfGrowthChartGenerator : AbstractSpeedOfGrowthGenerator
        {
			
            /// <summary>
            /// 
            /// </summary>
            /// <param name="cpr"></param>
            public SpeedOfGrowthChartGenerator(string cpr) : base (cpr, "BOYS-SpeedOfGrowth.csv", "GIRLS-SpeedOfGrowth.csv")
			{
                _name = "Højdevækst";
			}

			/// <summary>
			/// 
			/// </summary>
			/// <param name="data"></param>
			/// <returns></returns>
			public override double getXValue(GrowthChartDataObject data)
			{ 
                // The first entry reuses the pair of the first two entries, so both plot at the
                // same point; a single entry plots at zero.
                int index = GrowthChartData.IndexOf(data);
			    if (index > -1)
			    {			        
			        if(index == 0)
			        { 
                        if ( GrowthChartData.Count > 1)
                            index = 1;
                        else
                            return 0;
			        }
                    GrowthChartDataObject prev = (GrowthChartDataObject) GrowthChartData[index - 1];
			        
                    int daysBetween = data.MeasurementDate.Subtract(prev.MeasurementDate).Days;
                    // The speed point is placed at the midpoint between the two measurements, as
                    // the age in days divided by 365.
                    DateTime middle = prev.MeasurementDate.AddDays(daysBetween/2);
                    return middle.Subtract(_dateOfBirth).Days / 365.0;
			    }
                return 0;
			}
			
			/// <summary>
			/// Value on y-axis is speed in height in cm/year
			/// </summary>
			/// <param name="data"></param>
			/// <returns></returns>
			public override double getYValue(GrowthChartDataObject data)
			{ 
                int index = GrowthChartData.IndexOf(data);
                if (index > -1)
                {
                    if (index == 0)
                    {
                        if (GrowthChartData.Count > 1)
                            index = 1;
                        else
                            return 0;
                    }
                    GrowthChartDataObject prev = (GrowthChartDataObject)GrowthChartData[index - 1];
                    var heightDiff = data.HeightInCm - prev.HeightInCm;
                    int daysBetween = data.MeasurementDate.Subtract(prev.MeasurementDate).Days;

                    // The speed is in cm per year. For example, 3 cm over 182 days gives 3 / 182 *
                    // 365 ≈ 6.0. With two measurements on the same day, the speed is given as zero.
                    if (daysBetween == 0)
                        return 0;
                    return heightDiff / daysBetween * 365;
                }
                return 0;
			}
		}

}
