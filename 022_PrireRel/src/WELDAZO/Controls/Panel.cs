using System.Windows.Forms;

namespace WELDAZO.Controls
{
	/// <summary>
	/// Exposes the base panel under the WELDAZO.Controls namespace without adding behaviour.
	/// </summary>
	public class Panel : PrireRel.Controls.Panel
	{

		public Panel() : base()
		{
		}

	}
}
