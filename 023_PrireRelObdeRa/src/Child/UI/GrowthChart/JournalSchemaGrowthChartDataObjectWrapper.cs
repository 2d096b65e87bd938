/*
 * Pairs a growth-chart data object with an IPerson and an optional ParentType. The constructor
 * sets all three, and the public setters allow later changes; ParentType is nullable, so it may be
 * absent.
 */
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Child.BM.GrowthChart;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart
{
    public class JournalSchemaGrowthChartDataObjectWrapper
    {
        public JournalSchemaGrowthChartDataObject JournalSchemaGrowthChartDataObject { get; set; }
        public IPerson Person { get; set; }
        public ParentType? ParentType { get; set; }

        public JournalSchemaGrowthChartDataObjectWrapper(JournalSchemaGrowthChartDataObject journalSchemaGrowthChartDataObject, IPerson person, ParentType? parentType)
        {
            JournalSchemaGrowthChartDataObject = journalSchemaGrowthChartDataObject;
            ParentType = parentType;
            Person = person;
        }
    }
}
