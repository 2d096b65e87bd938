/*
 * Holds the server connection settings, registered as function "1300" named "Server", on top of
 * BaseConfig and IServerConfig. It keeps the server URL, an URL history string, an active flag,
 * three timeouts and two encodings. The timeouts use mixed units: the server timeout is in
 * milliseconds, while the data and basic data timeouts are in seconds. Both encodings default to
 * UTF-8 and are marked XmlIgnore, so they are not written by XmlSerializer.
 */
#region

using System.Text;
using System.Xml.Serialization;
using PrireRel.Configuration;

#endregion

namespace PrireRel.ObdeRa.Config.UI
{
    public class ServerConfig : BaseConfig, IServerConfig
    {
        public static string ConfigID = "1300";
        /// <summary>
        /// This and DEFAULT_SERVER_TIMEOUT are milliseconds: 5000 ms is 5 seconds and 600000 ms is
        /// 600 seconds. The two constants below are in seconds.
        /// </summary>
        public const int MINIMUM_SERVER_TIMEOUT_MILLISECONDS = 5000;
        public const int DEFAULT_SERVER_TIMEOUT_MILLISECONDS = 600000;
        public const int DEFAULT_BASIC_DATA_TIMEOUT_SECONDS = 500;
        public const int DEFAULT_DATA_TIMEOUT_SECONDS = 5;

        private int _DataTimeout = DEFAULT_DATA_TIMEOUT_SECONDS; // default data timeout, in seconds
        private Encoding _HTTPCoding = Encoding.UTF8;
        private int _BasicDataTimeout = DEFAULT_BASIC_DATA_TIMEOUT_SECONDS; // basic data timeout, in seconds
        private bool _Active = true;
        private int _ServerTimeout = DEFAULT_SERVER_TIMEOUT_MILLISECONDS; // default server timeout = 10 minutes.
        private string _ServerURL = "http://localhost:8080/PRIREREL/XMLController";
        /// <summary>
        /// The history starts empty. It is stored as a single string with no format imposed here.
        /// </summary>
        private string _ServerURLHistory = "";
        private Encoding _XMLCoding = Encoding.UTF8;

        public ServerConfig()
        { }

        public override string FunctionID => ConfigID;
        public override string FunctionName => "Server";

        #region IServerConfig Members

        public int DataTimeout
        {
            get { return _DataTimeout; }
            set
            {
                _DataTimeout = value;
            }
        }

        /// <summary>
        /// Excluded from XML serialization, so a loaded instance keeps the UTF-8 default.
        /// </summary>
        [XmlIgnore]
        public Encoding HTTPCoding
        {
            get { return _HTTPCoding; }
            set { _HTTPCoding = value; }
        }

        public int BasicDataTimeout
        {
            get
            {
                return _BasicDataTimeout;
            }
            set
            {
                _BasicDataTimeout = value;
            }
        }

        public bool Active
        {
            get { return _Active; }
            set { _Active = value; }
        }

        /// <summary>
        /// The setter stores any value as given and does not compare it with
        /// MINIMUM_SERVER_TIMEOUT_MILLISECONDS.
        /// </summary>
        public int ServerTimeout
        {
            get
            {
                return _ServerTimeout;
            }
            set
            {
                _ServerTimeout = value;
            }
        }

        public string ServerURL
        {
            get { return _ServerURL; }
            set { _ServerURL = value; }
        }

        public string ServerURLHistory
        {
            get { return _ServerURLHistory; }
            set { _ServerURLHistory = value; }
        }

        [XmlIgnore]
        public Encoding XMLCoding
        {
            get { return _XMLCoding; }
            set { _XMLCoding = value; }
        }

        #endregion
    }
}
