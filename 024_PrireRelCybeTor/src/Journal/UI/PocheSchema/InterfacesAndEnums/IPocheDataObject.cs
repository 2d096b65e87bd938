/*
 * Data object that copies itself into another object and supplies a hash key.
 */
using System;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums
{
    public interface IPocheDataObject
    {
        void CopyTo(Object dest);
        String GetHashKey();
    }
}
