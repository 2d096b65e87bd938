// Stands in for the event types of the GlacialList control (GlacialComponents): header drawing,
// column clicks and selection changes.
using System;
using System.Drawing;

namespace GlacialComponents.Controls.GlacialListView
{
    public delegate void GLVEventHandler(object source, GLVEventArgs args);

    // Column is the index of the clicked column in Columns.
    public class GLVEventArgs : EventArgs
    {
        public GLVEventArgs(int column)
        {
            Column = column;
        }

        public int Column { get; private set; }
    }

    // What a header drawing handler draws on. A BeforeDrawColumn handler that sets
    // FinishedDrawing has drawn the header itself, so the list draws nothing more there.
    public class GLVDrawArgs : EventArgs
    {
        public GLVDrawArgs(Graphics graphics, Rectangle clientRect, int columnIndex, GLVColumn column)
        {
            Graphics = graphics;
            ClientRect = clientRect;
            ColumnIndex = columnIndex;
            Column = column;
        }

        public Graphics Graphics { get; private set; }

        public Rectangle ClientRect { get; private set; }

        public int ColumnIndex { get; private set; }

        public GLVColumn Column { get; private set; }

        public bool FinishedDrawing { get; set; }
    }

    public class GLVItemSelectionEventArgs : EventArgs
    {
    }
}
