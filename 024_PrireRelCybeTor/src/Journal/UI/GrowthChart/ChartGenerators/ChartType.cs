/*
 * Chart kinds: height against age, or speed of growth against age.
 */
using ZedGraph;

namespace PrireRel.CybeTor.Journal.UI.GrowthChart.ChartGenerators
{
	public enum ChartType
	{
		HeightVsAge,
		SpeedOfGrowthVsAge
	}
}
