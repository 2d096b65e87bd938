/*
 * Fills one admin list row for the DentistObject in the item's Tag, showing the dentist id as item
 * text and the name as the only subitem.
 */
namespace PrireRel.General
{
  using PrireRel.Controls;
  using PrireRel.Data;


  /// <summary>
  /// Summary description for DentistAdminViewFormat.
  /// </summary>
  public class DentistAdminViewFormat : ListViewFormat
  {
    #region Ctor

    public DentistAdminViewFormat()
    {}

    #endregion

    #region Overrides

    public override void Populate(CleverListViewItem CLVI)
    {
      DentistObject d = (DentistObject)CLVI.Tag;
      
      CLVI.Text = d.DentistId.ToString();
      CLVI.SubItems.Add(d.Name);
    }

    #endregion
  }
}
