/*
 * Declares a single CloseQuery method that returns a Windows Forms DialogResult.
 */
using System.Windows.Forms;

namespace PrireRel.CybeTor.Admin.UI
{
	public interface IAdminInterface
	{
		DialogResult CloseQuery();
	}
}
