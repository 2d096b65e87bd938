/*
 * Fills one admin list row for a chair taken from the item's Tag: the clinic's short name, looked
 * up through the ClinicManager given to the constructor, then the chair name and an x-ray flag
 * shown as "Ja" or "Nej".
 */
namespace PrireRel.General
{
  using System;
  using PrireRel.Controls;
  using PrireRel.Data;
  using PrireRel.Data.Filters;

  /// <summary>
  /// Summary description for ChairViewFormatAdmin.
  /// </summary>
  public class ChairViewFormatAdmin : ListViewFormat
  {
    #region Variables

    private ClinicManager ClinicMng;

    #endregion

    #region Ctor

    public ChairViewFormatAdmin( ClinicManager cm )
    {
      this.ClinicMng = cm;
    }

    #endregion

    #region Methods

    public override void Populate(CleverListViewItem CLVI)
    {
      ChairObject ch = (ChairObject)CLVI.Tag;
      DataList cl = ClinicMng.GetDataList( new SingleFieldFilter( ChairObject.ITEM_CLINIC_ID, Convert.ToString(ch.ClinicId)) ); 
      ClinicObject c = (ClinicObject)ClinicMng.GetObjectByID(ch.ClinicId.ToString());

      // An id with no matching clinic shows "?" instead of failing.
      if(c == null)
      {
        CLVI.Text ="?";
      }
      else
      {
        CLVI.Text = c.ShortName;
      }

      CLVI.SubItems.Add(ch.Name);
      CLVI.SubItems.Add(ch.HasXray ? "Ja" : "Nej");
    }

    #endregion

  }
}
