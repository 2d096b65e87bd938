/*
 * Handler signature for measurement changes in the PocheSchema, passing
 * MeasurementChangedEventArgs.
 */
using System;

using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Grid;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Data
{
	public delegate void MeasurementChangedEventHandler(Object sender, MeasurementChangedEventArgs e);
}
