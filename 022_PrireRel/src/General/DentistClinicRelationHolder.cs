/*
 * Container holding a clinic id and a list of DentistClinicRelationItem entries as plain fields;
 * the constructors forward an optional XmlDocument or XmlNode to AbstractDataContainer, and both
 * template overrides return null.
 */
namespace PrireRel.General
{
  using System.Xml;
  using log4net;
  using PrireRel.Data;
  using static PrireRel.Configuration.Statics;
  using System.Collections.Generic;


  /// <summary>
  /// Summary description for DentistClinicRelationHolder.
  /// </summary>
  public class DentistClinicRelationHolder : AbstractDataContainer
  {
    #region Variables

    public const string XMLTAG_DENTIST_CLINIC_RELATION = "dentistClinicRelation";

    private int _ClinicId;
    /// <summary>
    /// Starts as an empty list so callers can add items without creating it; the setter below
    /// replaces it wholesale, null included.
    /// </summary>
    private List<DentistClinicRelationItem> _Items = new List<DentistClinicRelationItem>();

    #endregion

    #region Ctor

    public DentistClinicRelationHolder() : base()
    {
    }

    public DentistClinicRelationHolder( XmlDocument Doc ) : base(Doc)
    { }

    public DentistClinicRelationHolder( XmlNode Node )
      : base(Node)
    {
    }

    #endregion

    #region Properties

    public List<DentistClinicRelationItem> DentistClinicRelationItems
    {
      get
      {
        return _Items;
      }
      set
      {
        _Items = value;
      }
    }

    public int ClinicId
    {
      get
      {
        return _ClinicId;
      }
      set
      {
        _ClinicId = value;
      }
    }

    #endregion
    
    #region Overrides

    protected override XmlDocument GetXmlTemplate()
    {
      return null;
    }

    protected override string GetRootElementName()
    {
      return null;
    }

    #endregion
	}
}
