using PrireRel.Data;
using PrireRel.Data.PropertyAttributes;

namespace PrireRel.CybeTor.Service.DL {
    /// <summary>
    /// Summary description for ServiceDefObject.
    /// </summary>
    public class ServiceDefObject {
        /// <summary>
        /// Declares only an empty constructor, so instances hold no data.
        /// </summary>
        public ServiceDefObject() {
        }
    }
}
