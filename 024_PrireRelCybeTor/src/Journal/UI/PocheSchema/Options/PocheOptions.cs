/*
 * Declares display options held as a Hashtable of settings, and enumOptions1 lists fourteen option
 * names, from POCHE1 to LOSNING.
 */
using System.Collections;

using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Options
{
    /// <summary>
    /// Summary description for IPocheOptions.
    /// </summary>
    public interface IPocheOptions
    {
        Hashtable DisplaySettings { get; set; }
    }

    public enum enumOptions1
    {
        POCHE1,
        POCHE2,
        POCHE3,
        MARGO_GINGIVAL,
        MUCO_GINGIVAL,
        PAPIL,
        DIASTEMA,
        PUS,
        BLODNING,
        BRIDGE,
        PLAK,
        FURKATUR,
        FEASTAB,
        LOSNING
    }
}
