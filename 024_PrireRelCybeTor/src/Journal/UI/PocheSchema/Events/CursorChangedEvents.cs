/*
 * Handler signature for cursor changes, passing CursorChangedEventArgs.
 */
using System;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Events
{
    public delegate void CursorChangedEventHandler(Object sender, CursorChangedEventArgs e);
}
