/*
 * Handler signature for region invalidation, passing RegionInvalidateEventArgs.
 */
using System;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Events
{
    public delegate void RegionInvalidateEventHandler(Object sender, RegionInvalidateEventArgs e);
}
