using System.Windows.Forms;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Designer
{
	/// <summary>
	/// Node of the schema designer's tree. Its Tag holds the Group or DQObject it shows; the root
	/// node has no Tag.
	/// </summary>
	public class DQTreeNode : TreeNode
	{
		public DQTreeNode(string text) : base(text)
		{
		}
	}
}
