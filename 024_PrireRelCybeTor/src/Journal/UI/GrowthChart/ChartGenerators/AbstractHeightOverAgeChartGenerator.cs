namespace PrireRel.CybeTor.Journal.UI.GrowthChart.ChartGenerators
{
	/// <summary>
	/// Summary description for AbstractHeightOverAgeChartGenerator.
	/// </summary>
	public abstract class AbstractHeightOverAgeChartGenerator : AbstractAgeBasedChartGenerator
	{
		/// <summary>
		/// 
		/// </summary>
		/// <param name="cpr"></param>
		/// <param name="boyFile"></param>
		/// <param name="girlFile"></param>
		public AbstractHeightOverAgeChartGenerator(string cpr, string boyFile, string girlFile) : base(cpr, boyFile, girlFile)
		{
		}
		
		/// <summary>
		/// 
		/// </summary>
		/// <param name="data"></param>
		/// <returns></returns>
		public override bool include(GrowthChartDataObject data)
		{
			// Entries with no height recorded (zero) are left out of the height chart.
			if (data.HeightInCm == 0)
			{
				return false;
			}
			return base.include (data);
		}

		/// <summary>
		/// 
		/// </summary>
		/// <param name="data"></param>
		/// <returns></returns>
		public override double getYValue(GrowthChartDataObject data)
		{ 
			return data.HeightInCm;
		}
	}
}
