using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms;

namespace PrireRel.CybeTor.DynamicSchema.UI.Designer
{
	/// <summary>
	/// Property grid editor for SKS codes: it opens the dictionary (M72) through the designer, which
	/// sets the chosen code on the edited property when the dictionary returns.
	/// </summary>
	public class SKSEditor : UITypeEditor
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
				DesignerUIPSingleton.UIP.EditGridItemSKSCode();
			}
			return value;
		}
	}
}
