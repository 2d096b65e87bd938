/*
 * Declares an empty criteria class with only a parameterless constructor.
 */
using PrireRel.Data;

namespace PrireRel.CybeTor.Service.DL {
    public class ServiceCriteria {
        public ServiceCriteria() {
        }
    }
}
