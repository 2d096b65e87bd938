/*
 * Subclass of GLVItem that only adds a parameterless constructor.
 */
namespace PrireRel.CybeTor.Controls.ExGlacialListView
{
    public class ExGLVItem : GlacialComponents.Controls.GlacialListView.GLVItem
    {
        public ExGLVItem()
        {
        }
    }
}
