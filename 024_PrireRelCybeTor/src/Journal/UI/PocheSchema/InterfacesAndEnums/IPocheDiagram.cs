/*
 * Declares the diagram surface: its current view, a settable PocheDataManager, a toolbar event
 * handler, options applied from OptionsChangedEventArgs and an InvalidteControls event.
 */
using System;

using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Layers;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Options;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums
{
    public interface IPocheDiagram
    {
        ViewType CurrentView { get; set; }

        void toolBarEventHandler(Object sender, ToolBarEventArgs e);

        PocheDataManager PocheDataManager { get; set; }

        void ApplyOptions(OptionsChangedEventArgs e);

        event EventHandler InvalidteControls;
    }
}
