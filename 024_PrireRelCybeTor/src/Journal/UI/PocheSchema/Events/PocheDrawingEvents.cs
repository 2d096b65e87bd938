using System;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Events
{
    // new events added to be cached by the Patient Object and stored by the BusinessManager
    // New events ( events in BLOB data model ) are:
    // Margo, Muco and Bridge!
    //
    // but since this class will contain all cache events, we have implemented
    // events to Poche object as well, to avoid having multiple parsing directions.
    //
    // therefore events introduced in older versions of the code is still active
    // and found in classes like CursorChangedEvents and DataChangedEvents
    // the inheritence tree have been modified by dotNet2.
    public delegate void ToolBarEventHandler(Object sender, ToolBarEventArgs e);

    /// <summary>
    /// Member order sets the values; None is last, so adding a tool before it shifts None.
    /// </summary>
    public enum ToolBarEventType
    {
        Reset,
        Bridge,
        Papil,
        Diastema,
        DeleteTooth,
        Margo,
        Muco,
        Options,
        Implant,
        Holes,
        Print,
        Save,
        None
    }
}
