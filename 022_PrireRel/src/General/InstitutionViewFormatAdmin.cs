/*
 * Fills one admin list row from the InstitutionObject held in the item's Tag: the name becomes the
 * row text, followed by the short name and sort order.
 */
namespace PrireRel.General
{
    using System;
	using System.Windows.Forms;
    using PrireRel.Controls;
    
    /// <summary>
	/// Formatter specialized for Institution administration display.
	/// </summary>
	public class InstitutionViewFormatAdmin : ListViewFormat
	{

		public override void Populate(CleverListViewItem CLVI)
		{
            InstitutionObject inst = (InstitutionObject)CLVI.Tag;

			CLVI.Text = inst.Name;
			CLVI.SubItems.AddRange(new string[]	{inst.ShortName,
												Convert.ToString(inst.SortOrder)});
		}

	}
}
