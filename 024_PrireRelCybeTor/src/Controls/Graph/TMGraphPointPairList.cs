/*
 * ZedGraph point list that adds only a parameterless constructor.
 */
namespace PrireRel.CybeTor.Controls.Graph
{
    public class TMGraphPointPairList : ZedGraph.PointPairList
    {
        public TMGraphPointPairList() : base()
        {

        }
    }
}
