/*
 * Declares an empty internal helper class in the economy namespace.
 */
using PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.Prisme;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy {
    class EconomyHelper
    {

    }    

}
