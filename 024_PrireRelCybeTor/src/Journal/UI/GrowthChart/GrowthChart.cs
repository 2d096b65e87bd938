/*
 * Handler signature for growth chart events that carry a GrowthChartDataObject.
 */
using System;
using System.Windows.Forms;
using PrireRel.CybeTor.Journal.UI.GrowthChart.ChartGenerators;

namespace PrireRel.CybeTor.Journal.UI.GrowthChart
{
    public delegate void GrowthChartEventHandler(Object sender, GrowthChartDataObject obj);
}
