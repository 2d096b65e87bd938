/*
 * Subclass of GLVColumn that only adds a parameterless constructor.
 */
using GlacialComponents.Controls.GlacialListView;

namespace PrireRel.CybeTor.Controls.ExGlacialListView
{
    public class ExGLVColumn : GlacialComponents.Controls.GlacialListView.GLVColumn
    {
        public ExGLVColumn()
        {
        }
    }
}
