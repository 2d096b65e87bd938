/*
 * Describes an area to repaint, given either as a Region or as a Rectangle. IsEmpty tells whether
 * any area was supplied.
 */
using System;

using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Events
{
    public class RegionInvalidateEventArgs : EventArgs
    {
        public Region InvalidRegion;
        public Rectangle InvalidRect;
        public bool IsEmpty;

        /// <summary>
        /// With no argument, IsEmpty stays true and both area fields keep their defaults: a null
        /// region and an all-zero rectangle.
        /// </summary>
        public RegionInvalidateEventArgs( )
        {
            IsEmpty = true;
        }

        public RegionInvalidateEventArgs(Region r)
        {
            InvalidRegion = r;
            InvalidRect = Rectangle.Empty;
            IsEmpty = false;
        }

        public RegionInvalidateEventArgs(Rectangle r)
        {
            InvalidRect = r;
            InvalidRegion = null;
            IsEmpty = false;
        }
    }
}
