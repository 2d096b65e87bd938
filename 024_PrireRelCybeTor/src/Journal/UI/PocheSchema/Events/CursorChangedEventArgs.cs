/*
 * Carries the cursor to show in a public field that the constructor sets.
 */
using System;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Events
{
    public  class CursorChangedEventArgs : EventArgs
    {
        public Cursor cursor;
        public CursorChangedEventArgs(Cursor c)
        {
            cursor = c;
        }
    }
}
