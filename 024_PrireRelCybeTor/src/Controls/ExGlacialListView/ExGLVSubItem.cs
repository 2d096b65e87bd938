/*
 * Subclass of GLVSubItem that only adds a parameterless constructor.
 */
namespace PrireRel.CybeTor.Controls.ExGlacialListView
{
    public class ExGLVSubItem : GlacialComponents.Controls.GlacialListView.GLVSubItem
    {
        public ExGLVSubItem()
        {
        }
    }
}
