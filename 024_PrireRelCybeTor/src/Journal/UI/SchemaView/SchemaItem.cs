/*
 * Holds one row of the schema list: a result, its intervention, a key string and a sign-off used
 * as the creation record. All four are fixed at construction and only read afterwards through the
 * properties.
 */
using PrireRel.CybeTor.Journal.BM.Filters;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.UI.SchemaView
{
    public class SchemaItem
    {
        private ResultItem _rItem;
        private InterventionItem _iItem;
        private string _key;
        private SignOff created;

        public SchemaItem(ResultItem ri, InterventionItem ii, string key, SignOff created) {
            _rItem = ri;
            _iItem = ii;
            _key = key;
            this.created = created;
        }

        public string SchemaKey { get { return _key; } }
        public ResultItem ResultItem { get { return _rItem; } }
        public SignOff Created { get { return created; } }
        public InterventionItem InterventionItem { get { return _iItem; } }
    }
}
