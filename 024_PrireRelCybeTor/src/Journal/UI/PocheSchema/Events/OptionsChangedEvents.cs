/*
 * Handler signature for option changes, passing OptionsChangedEventArgs.
 */
using System;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Events
{
    public delegate void OptionsChangedEventHandler(Object sender, OptionsChangedEventArgs e);
}
