using System;
using System.Collections;

namespace PrireRel.CybeTor.Journal.UI.GrowthChart.ChartGenerators
{
	/// <summary>
	/// 	
	/// </summary>
	public class ChartGenerator
	{
		private string patientCpr;

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="cpr">a text string with the patients cpr-number</param>
		public ChartGenerator(string cpr) 
		{
			patientCpr = cpr;
		}
		
		/// <summary>
		/// 
		/// </summary>
		/// <param name="patient"></param>
		public ChartGenerator(PrireRel.Interfaces.IPatient patient) : this (patient.PersonCpr)
		{
			
		}

		/// <summary>
		/// Requests a specific chart generator from the ChartGenerator class.
		/// </summary>
		/// <param name="chartType">an element from the ChartType enum</param>
		/// <returns>either the requested chart generator, or null, if the generator does not exist</returns>
		public AbstractGrowthChartGenerator GetChartGenerator(ChartType chartType)
		{
			// This age is computed but not used when choosing a generator.
			long age = PrireRel.Framework.AgeCalculator.CalcAge(patientCpr);
			
			switch(chartType)
			{
				case ChartType.HeightVsAge:
					return new HeightOverAge0to18ChartGenerator(patientCpr);
				
				case ChartType.SpeedOfGrowthVsAge:
					return new SpeedOfGrowthChartGenerator(patientCpr);
								
				default:
					return null;
			}
		}
		
		/// <summary>
		/// 
		/// </summary>
		/// <returns></returns>
		public AbstractGrowthChartGenerator[] GetAllChartGenerators()
		{
			ArrayList charts = new ArrayList();
			
			// One generator per ChartType value, in enum order. A value without a case adds null
			// to the array.
			foreach(int i in Enum.GetValues(typeof(ChartType)))
				charts.Add(GetChartGenerator((ChartType) i ));
			
			return (AbstractGrowthChartGenerator[]) charts.ToArray(typeof(AbstractGrowthChartGenerator));
		}
	}
}
