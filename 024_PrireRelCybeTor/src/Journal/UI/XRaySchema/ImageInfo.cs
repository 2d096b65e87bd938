/*
 * Holds one image entry: file name, date, note and parallel lists of category names and numbers,
 * both created empty so callers can add to them at once.
 */
using System;
using System.Collections;

namespace PrireRel.CybeTor.Journal.UI.XRaySchema
{
    internal class ImageInfo
    {
        internal string _imageFileName;
        internal DateTime _imageDateTime;
        internal string _note;
        internal ArrayList _categoryNames;
        internal ArrayList _categoryNumbers;
        internal int _index;

        public ImageInfo()
        {
            _categoryNames = new ArrayList();
            _categoryNumbers = new ArrayList();
        }
    }
}
