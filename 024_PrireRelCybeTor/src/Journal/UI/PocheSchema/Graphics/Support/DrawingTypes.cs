/*
 * Kinds of things the schema graphics draw: teeth and their marks, bridges, papils and diastemas
 * with placeholder variants, holes, highlight, margo and muco.
 */
using PrireRel.CybeTor.Util.Data;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support
{
    public enum DrawingTypes
    {
        Tooth,
        HorizontalLines,
        ToothMouseOver,
        Bridge,
        BridgeIncomplete,
        BridgePlaceHolder,
        Hole,
        ToothDeleteMark,
        ToothImplant,
        Papil,
        PapilPlaceHolder,
        Diastema,
        DiastemaPlaceHolder,
        HighLight,
        Black,
        Margo,
        Muco
    }
}
