/*
 * Holds the general client settings, registered as function "1200" named "General", on top of
 * BaseConfig and IGeneralConfig. Simple fields keep the config folder, the viewport flag, the dump
 * log size and the network icons. The default chair id is the one stored input from which the
 * location values are derived. DefaultLocalAreaId looks up that chair through the district data
 * manager and returns its ClinicId. DefaultClinicId mirrors that value. CountyCode then loads that
 * clinic through the local area data manager and returns its county code. Any missing link in that
 * chain yields null.
 */
#region

using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using System.Xml.Serialization;
using log4net;
using PrireRel.Configuration;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.District.DL;

#endregion

namespace PrireRel.ObdeRa.Config.UI
{
    public class GeneralConfig : BaseConfig, IGeneralConfig
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public static string ConfigID = "1200";

        private int? _DefaultChairId;
        private Icon _NetworkOffIcon;
        private Icon _NetworkOnIcon;

        /// <summary>
        /// Strips the executable name from the path and appends "\\Config". For example,
        /// "C:\App\run.exe" becomes "C:\App\Config".
        /// </summary>
        private string _ConfigFolder = Application.ExecutablePath.Substring(0, Application.ExecutablePath.LastIndexOf(System.IO.Path.DirectorySeparatorChar)) + "\\Config";
        private bool _floatingViewPorts = true;
        private int _dumpLogSize = 512;

        public GeneralConfig()
        {
        }

        public override string FunctionID
        {
            get { return ConfigID; }
        }

        public override string FunctionName
        {
            get { return "General"; }
        }

        public string ConfigFolder
        {
            get { return _ConfigFolder; }
            set { _ConfigFolder = value; }
        }

        public bool floatingViewPorts
        {
            get { return _floatingViewPorts; }
            set { _floatingViewPorts = value; }
        }

        #region IGeneralConfig Members

        /// <summary>
        /// Read-only in effect: the getter returns DefaultLocalAreaId, and the setter discards any
        /// value assigned.
        /// </summary>
        public int? DefaultClinicId
        {
            get { return DefaultLocalAreaId; }
            set { }
        }

        public int? DefaultLocalAreaId
        {
            get
            {
                // Returns null rather than throwing when read before the district data manager
                // exists.
                if (PrireRel.ObdeRa.Data.DataManagerFactory.districtDataManager == null)
                    return null;

                if (DefaultChairId == null)
                    return null;

                // The id goes to the lookup as a string. A direct cast is used, so a non-null
                // result that is not a DistrictObject throws InvalidCastException.
                var chair = (DistrictObject)PrireRel.ObdeRa.Data.DataManagerFactory.districtDataManager.GetObjectByID(DefaultChairId.Value.ToString());
                if (chair == null)
                    return null;

                return chair.ClinicId;
            }
        }

        public int? CountyCode
        {
            get
            {
                if (DefaultClinicId != null)
                {
                    // Uses "as", so a result of another type becomes null and the property falls
                    // through to return null.
                    var defaultClinic = PrireRel.ObdeRa.Data.DataManagerFactory.localAreaDataManager.GetObjectByID(DefaultClinicId.Value.ToString())
                    as PrireRel.ObdeRa.LocalArea.DL.LocalAreaObject;
                    if (defaultClinic != null)
                    {
                        return defaultClinic.CountyCode;
                    }
                }

                return null;
            }
        }

        public int? DefaultChairId
        {
            get
            {
                // Treats -1 as "no chair" and rewrites the field to null on read. For example,
                // after setting -1, the first get returns null and the field stays null
                // afterwards.
                if ((_DefaultChairId != null) && _DefaultChairId == -1)
                {
                    _DefaultChairId = null;
                }

                return _DefaultChairId;
            }
            set
            {
                _DefaultChairId = value;
            }
        }

        public int DumpLogSize
        {
            get
            {
                return this._dumpLogSize;
            }
            set
            {
                this._dumpLogSize = value;
            }
        }

        /// <summary>
        /// Always returns the literal "FormText", and the setter ignores its value.
        /// </summary>
        public string FormText
        {
            get { return "FormText"; }
            set { }
        }

        /// <summary>
        /// XmlIgnore keeps the icon out of XmlSerializer output, so it must be set at runtime after
        /// loading.
        /// </summary>
        [XmlIgnore]
        public Icon NetworkOffIcon
        {
            get
            { return _NetworkOffIcon; }
            set
            { _NetworkOffIcon = value; }
        }

        [XmlIgnore]
        public Icon NetworkOnIcon
        {
            get
            { return _NetworkOnIcon; }
            set
            { _NetworkOnIcon = value; }
        }

        #endregion
    }
}
