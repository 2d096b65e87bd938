using System;

namespace PrireRel.CybeTor.Journal.UI.GrowthChart.ChartGenerators
{
	/// <summary>
	/// Summary description for AbstractAgeBasedChartGenerator.
	/// </summary>
	public abstract class AbstractAgeBasedChartGenerator : AbstractGrowthChartGenerator
	{
		/// <summary>
		/// 
		/// </summary>
		protected DateTime _dateOfBirth;
		
		/// <summary>
		/// 
		/// </summary>
		/// <param name="cpr"></param>
		/// <param name="boyFile"></param>
		/// <param name="girlFile"></param>
		public AbstractAgeBasedChartGenerator(string cpr, string boyFile, string girlFile) : base(cpr, boyFile, girlFile)
		{			
			// The birth date is derived once from the patient number; age-based x values depend on
			// it.
			_dateOfBirth = PrireRel.Framework.AgeCalculator.CprToDate(cpr);
		}
		
		/// <summary>
		/// 
		/// </summary>
		/// <param name="data"></param>
		/// <returns></returns>
		public override bool include(GrowthChartDataObject data)
		{
			return true;
		}
		
		/// <summary>
		/// 
		/// </summary>
		/// <param name="data"></param>
		/// <returns></returns>
		public override double getXValue(GrowthChartDataObject data)
		{ 
			double age = PrireRel.Framework.AgeCalculator.CalcAge(_cpr, data.MeasurementDate);
			// Adds the months past the last full year at 0.08 years each, close to one twelfth.
			// Example: 7 years and 6 months gives 7 + 0.48 = 7.48.
			int month = (PrireRel.Framework.AgeCalculator.MonthsBetween(_dateOfBirth, data.MeasurementDate) % 12);
		
			return age + (0.08 * month);
		}
	}
}
