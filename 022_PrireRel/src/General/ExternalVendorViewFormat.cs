/*
 * Fills one list row for the ClinicObject in the item's Tag, with the external vendor id as item
 * text followed by short name, address, zip, city, contractor id and VAT id in that column order.
 */
namespace PrireRel.General
{
  using System;
  using PrireRel.Controls;
  using PrireRel.Data;

  /// <summary>
  /// Summary description for ExternalVendorViewFormat.
  /// </summary>
  public class ExternalVendorViewFormat : ListViewFormat
  {
    public override void Populate(CleverListViewItem CLVI)
    {
      ClinicObject c = (ClinicObject)CLVI.Tag;

      string strExtVendorId  = c.ExternalVendorId;
      string strShortName    = c.ShortName;
      string strAddress      = c.StreetAddress;
      // Zip is an int, converted here to its decimal text.
      String strZip          = Convert.ToString(c.Zip);
      string strCity         = c.City;
      string strContractorId = c.ContractorId;
      string strVatId        = c.VatId;
      
      CLVI.Text = strExtVendorId; 
      CLVI.SubItems.AddRange( new string[] { strShortName, strAddress, strZip, strCity, strContractorId, strVatId } );


    }
  }
}
