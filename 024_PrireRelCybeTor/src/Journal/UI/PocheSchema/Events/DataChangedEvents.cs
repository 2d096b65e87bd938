/*
 * Handler signature for data changes, passing DataChangedEventArgs.
 */
using System;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Events
{
    public delegate void DataChangedEventHandler(Object sender, DataChangedEventArgs e);
}
