using System.ComponentModel;
using System.Windows.Forms;

namespace PrireRel.CybeTor.DynamicSchema.UI.Designer
{
	/// <summary>
	/// Lets the property grid editors of the schema designer reach the running designer: UIP is
	/// set when the designer starts, _gi is the grid item being edited and _grid its grid, so the
	/// designer's callbacks know which property to set once the launched function returns.
	/// </summary>
	public class DesignerUIPSingleton
	{
		public static DesignerUIP UIP;
		public static ITypeDescriptorContext _gi;
		public static PropertyGrid _grid;
	}
}
