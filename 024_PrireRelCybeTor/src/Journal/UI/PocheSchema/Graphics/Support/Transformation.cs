/*
 * Names the coordinate space to use: World, Page, or None for no transformation.
 */
using System.Drawing;

using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Events;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Options;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support
{
    public enum Transformation
    {
        World,
        Page,
        None
    }
}
