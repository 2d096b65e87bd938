using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms;

namespace PrireRel.CybeTor.DynamicSchema.UI.Designer
{
	/// <summary>
	/// Property grid editor for the icon list of a bitmap editor answer: it opens the icon picker
	/// (M4040A) through the designer, which sets the chosen icons on the edited property when the
	/// picker returns.
	/// </summary>
	public class IconSelector : UITypeEditor
	{
		public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
		{
			return UITypeEditorEditStyle.Modal;
		}

		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
		{
			if (DesignerUIPSingleton.UIP != null)
			{
				DesignerUIPSingleton._gi = context;
				DesignerUIPSingleton.UIP.EditGridItemIcons();
			}
			return value;
		}
	}
}
