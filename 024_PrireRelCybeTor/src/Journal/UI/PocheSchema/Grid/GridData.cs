/*
 * Handler signature for grid item changes, passing ItemChangeEventArgs.
 */
using System;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Grid
{
    public delegate void ItemChangedEventHandler(Object sender, ItemChangeEventArgs e);
}
