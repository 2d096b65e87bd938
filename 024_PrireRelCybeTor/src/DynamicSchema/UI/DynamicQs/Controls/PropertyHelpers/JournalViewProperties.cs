/*
 * Adds a View setting to the generic width, height and code properties, choosing which module the
 * journal control displays.
 */
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms;
using PrireRel.CybeTor.DynamicSchema.UI.Designer;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers
{
	/// <summary>
	/// Summary description for JournalViewProperties.
	/// </summary>
	public class JournalViewProperties : GenericUIPProperties
	{

        [Description("Module to display"), Category("Data")]
        public enumJournalView View
        {
            // The default is the name "Tasks", which is parsed case-insensitively into
            // enumJournalView.
            get { return (enumJournalView)GetEnumValue("View", "Tasks", typeof(enumJournalView)); }
            set { SetObjectValue("View", value); }
        }
		public JournalViewProperties()
		{
		}
	}
}
