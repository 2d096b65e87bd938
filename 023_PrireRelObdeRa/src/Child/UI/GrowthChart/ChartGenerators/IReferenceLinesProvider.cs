/*
 * A contract that returns an array of reference line items for a growth chart, given the chart
 * generator instance.
 */
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;
using PrireRel.Controls.Graph;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators
{
    public interface IReferenceLinesProvider
    {
        PrireRelLineItem[] getReferenceLines(AbstractGrowthChartGenerator abstractGrowthChartGenerator);
    }
}
