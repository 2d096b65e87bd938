/*
 * Fills a list row from the schema definition stored in the item's Tag, showing its name, active
 * flag and version as three text columns.
 */
using System;
using System.Windows.Forms;
using PrireRel.CybeTor.Data;
using PrireRel.Controls;
using PrireRel.Data;

using PrireRel.General;

namespace PrireRel.CybeTor.DynamicSchema.UI.Export
{
	public class ExportViewFormat : ListViewFormat
	{
		public override void Populate(CleverListViewItem CLVI)
		{
			SchemaDefinitionObject sdo = CLVI.Tag as SchemaDefinitionObject;
			
			CLVI.Populate(new string[]{sdo.Name, sdo.IsActive.ToString() ,sdo.Version.ToString()});
		}
	}
}
