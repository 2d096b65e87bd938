namespace PrireRel.CybeTor.Journal.UI.GrowthChart.ChartGenerators
{
	/// <summary>
	/// Summary description for HeightOverAge0to18ChartGenerator.
	/// </summary>
	public class HeightOverAge0to18ChartGenerator : AbstractHeightOverAgeChartGenerator
	{		
		/// <summary>
		/// 
		/// </summary>
		/// <param name="cpr"></param>
		public HeightOverAge0to18ChartGenerator(string cpr) : base(cpr, "BOYS-HeightOverAge.csv", "GIRLS-HeightOverAge.csv")
		{
			_name = "Højde";
		}

		/// <summary>
		/// 
		/// </summary>
		/// <param name="data"></param>
		/// <returns></returns>
		public override double getXValue(GrowthChartDataObject data)
		{ 
			// The age is in whole months divided by 12, so the x value moves in steps of one
			// month. For example, 30 months gives 2.5.
			return (PrireRel.Framework.AgeCalculator.MonthsBetween(_dateOfBirth, data.MeasurementDate) / 12.0);
		}
	}
}
