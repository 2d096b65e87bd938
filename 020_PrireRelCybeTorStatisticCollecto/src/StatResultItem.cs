/*
 * One count tied to a behandler id and a clinic id.
 */
namespace PrireRel.CybeTor.StatisticCollector
{
    public class StatResultItem
    {
        public int Behandler { get; set; }
        public int Counter { get; set; }
        public int Clinic { get; set; }
    }
}
