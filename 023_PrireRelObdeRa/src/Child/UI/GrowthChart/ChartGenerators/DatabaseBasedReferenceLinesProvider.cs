/*
 * Implements IReferenceLinesProvider with no data source: getReferenceLines always throws
 * NotSupportedException, so a generator given this provider cannot obtain reference lines from it.
 */
using System;
using PrireRel.Controls.Graph;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators {
    public class DatabaseBasedReferenceLinesProvider : IReferenceLinesProvider {
        #region IReferenceLinesProvider Members

        public PrireRelLineItem[] getReferenceLines(AbstractGrowthChartGenerator abstractGrowthChartGenerator) {
            throw new NotSupportedException();
        }

        #endregion
    }
}
