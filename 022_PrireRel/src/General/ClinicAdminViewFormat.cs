/*
 * Fills one admin list row for the ClinicObject held in the item's Tag, showing its numeric id as
 * the item text and its short name as the single subitem.
 */
namespace PrireRel.General
{
  using System;
  using PrireRel.Controls;
  using PrireRel.Data;

  /// <summary>
  /// Summary description for ClinicViewFormat.
  /// </summary>
  public class ClinicAdminViewFormat : ListViewFormat
  {
    public override void Populate(CleverListViewItem CLVI)
    {
      ClinicObject c = (ClinicObject)CLVI.Tag;

      string strClinicID  = Convert.ToString(c.ClinicId);
      string strName      = c.ShortName;
      
      CLVI.Text					  = strClinicID; 
      CLVI.SubItems.Add(strName);
    }
  }
}
