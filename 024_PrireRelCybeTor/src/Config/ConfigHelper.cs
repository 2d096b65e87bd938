/*
 * Finds, creates and edits the client's XML configuration files, and defines the settings classes
 * that configuration maps onto. ConfigHelper builds paths under the common application data folder
 * and resolves the client config file name from appSettings. EnsureClientConfigPath makes sure a
 * named file exists in a target folder: it copies the file from an old folder, or writes a
 * built-in template through CreateDefaultConfigFile. SetServerURLDirect rewrites the server URL
 * inside the server config file in place. The classes derived from BaseConfig are property bags,
 * and each overrides FunctionID and FunctionName; XmlIgnore keeps icons and encodings out of
 * XmlSerializer output.
 */
using System;
using System.IO;
using System.Xml;
using System.Xml.Serialization;
using System.Windows.Forms;






namespace PrireRel.CybeTor.Config
{

	#region ConfigHelper

	/// <summary>
	/// Every member is static, so the class works as a set of helper functions and keeps no
	/// per-instance state.
	/// </summary>
	public class ConfigHelper
	{
	    /// <summary>
	    /// One logger, named after ConfigHelper through reflection, is shared by all the static
	    /// methods below.
	    /// </summary>
	    private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		/// <summary>
		/// Property ClientConfigFolder
		/// </summary>
		public static string ClientConfigFolderProper
		{
			get
			{
                // The path is rebuilt on every read and is not cached. It has no trailing
                // separator, so callers join file names with Path.Combine.
                return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "PrireRel", "TM Tand");
			}
		}

		/// <summary>
		/// Property ClientConfigFile
		/// </summary>
		public static string ClientConfigFileProper
		{
			get
			{
                
                // AppSettingsReader throws if the "configfile" key is missing from appSettings, so
                // this getter needs that key to be present.
                System.Configuration.AppSettingsReader r = new System.Configuration.AppSettingsReader();
                string fileName = (string)r.GetValue("configfile", typeof(string));

                // Only a name with no backslash counts as a bare file name and is placed under
                // ClientConfigFolderProper. For example, "client.xml" becomes
                // <ClientConfigFolderProper>\client.xml, but "sub\client.xml" is returned
                // unchanged.
                if (fileName.IndexOf(@"\") == -1)
                {
                    fileName = Path.Combine(ClientConfigFolderProper, fileName);
                }
				return fileName;
			}
		}

        /// <summary>
        /// Writes url into serverUrl, and into serverUrlHistory where the file has one, in
        /// LORVAFENServerConfig.xml under ClientConfigFolderProper, replacing the whole text of the
        /// history element. Any failure (missing file, missing serverUrl, save error) is only
        /// logged, so callers get no signal.
        /// </summary>
        public static void SetServerURLDirect(string url)
        {
            try
            {
                // The server file name is fixed here and does not depend on ClientConfigFileProper
                // or its appSettings key.
                string configFile = Path.Combine(ClientConfigFolderProper, "LORVAFENServerConfig.xml");
                
                XmlDocument xd = new XmlDocument();
                xd.Load(configFile);

                XmlNode node = xd.GetElementsByTagName("serverUrl")[0];
                // The previous value is kept only so the debug log can show it next to the new
                // one.
                string oldUrl = node.InnerText;
                node.InnerText = url;

                // The default server file written by CreateDefaultConfigFile has no
                // serverUrlHistory element, so on such a file only serverUrl is updated.
                XmlNode historyNode = xd.GetElementsByTagName("serverUrlHistory")[0];
                if (historyNode != null)
                {
                    historyNode.InnerText = url;
                }

                // Save writes the whole edited document back over the same path it was loaded
                // from.
                xd.Save(configFile);

                log.Debug("---ok, config file changed------");
                log.Debug("old url=" + oldUrl);
                log.Debug("new url=" + url);
            }
            catch (Exception e)
            {
                log.Error("Failed to set server url in config file to : " + url,e);
            }
        }

        /// <summary>
        /// Does nothing but log when path\configFileName already exists. Otherwise it copies the
        /// same-named file from oldPath, or writes a built-in default when oldPath has none,
        /// creating the folder first if needed. Exceptions from File.Copy, CreateDirectory or the
        /// default writer are not caught and reach the caller. If the folder still cannot be found,
        /// a message box names the path and Application.Exit is requested; the method then returns
        /// normally to its caller.
        /// </summary>
        public static void EnsureClientConfigPath(string path, string configFileName, string oldPath)
        {
            
            string fullConfigFile = Path.Combine(path, configFileName);
            
            // Is config file present
            if (File.Exists(fullConfigFile))
            {
                log.Debug("OK, found config file at client config path : " + fullConfigFile);
            }
            else
            {
                log.Warn("Config file at client config path is missing : " + fullConfigFile);
                log.Info("Now try to recover old config file by copying it to proper place.");
                
                // The old copy is looked up under the same file name, so a renamed file in oldPath
                // is not recovered.
                if (File.Exists(Path.Combine(oldPath, configFileName)))
                {
                    log.Info("Old config file found at : " + oldPath + @"\" + configFileName);

                    // If required folder exists, just copy file
                    if (Directory.Exists(path))
                    {
                        File.Copy(Path.Combine(oldPath, configFileName), fullConfigFile);
                        log.InfoFormat("File copy ok, source : {0}, dest : {1}", oldPath + @"\" + configFileName, fullConfigFile);
                    }
                    else
                    {
                        log.ErrorFormat("MSI package has not created client config folder {0}, trying to create.", path);
                        // CreateDirectory also creates missing parent folders and throws on
                        // failure, so the re-check below catches only the case where it returned
                        // and the folder is still absent.
                        Directory.CreateDirectory(path);
                        log.Info("Created directory : " + path);
                        if (Directory.Exists(path))
                        {
                            File.Copy(Path.Combine(oldPath, configFileName), fullConfigFile);
                            log.InfoFormat("File copy ok, source : {0}, dest : {1}", oldPath + @"\" + configFileName, fullConfigFile);
                        }
                        else
                        {
                            // Impossible to create
                            MessageBox.Show("Kunne ikke oprette konfigurations folder " + path + ". Programmet lukkes.");
                            Application.Exit();
                        }
                    }
                }
                else
                {
                    log.Info("Wanted to copy old client config to new placement, but did not find it at : " + oldPath + @"\" + configFileName);
                    log.InfoFormat("Now trying to create default config file at : {0}", fullConfigFile);

                    if (Directory.Exists(path))
                    {
                        // For a configFileName with no built-in template, CreateDefaultConfigFile
                        // writes nothing, so the file stays missing even though success is logged.
                        CreateDefaultConfigFile(fullConfigFile, configFileName);
                        log.InfoFormat("Default config file created ok : {0}", fullConfigFile);
                    }
                    else
                    {
                        log.ErrorFormat("MSI package has not created client config folder {0}, trying to create.", path);
                        Directory.CreateDirectory(path);
                        log.Info("Created directory : " + path);
                        if (Directory.Exists(path))
                        {
                            CreateDefaultConfigFile(fullConfigFile, configFileName);
                            log.InfoFormat("Default config file created ok : {0}", fullConfigFile);
                        }
                        else
                        {
                            // Impossible to create
                            MessageBox.Show("Kunne ikke oprette konfigurations folder " + path + ". Programmet lukkes.");
                            Application.Exit();
                        }
                    }



                }

            }
            
        }

        /// <summary>
        /// Picks a template by an exact, case-sensitive match on configName, for example
        /// "LORVAFENServerConfig.xml". Any other name leaves xmlString null and nothing is written.
        /// A file already at fullFileName is overwritten.
        /// </summary>
        public static void CreateDefaultConfigFile(string fullFileName, string configName)
        {
            string xmlString = null;
            switch(configName)
            {
                case "LORVAFENClientConfig.xml":
                    // Verbatim string, so each doubled quote ("") becomes one quote character in
                    // the XML.
                    xmlString = @"<?xml version=""1.0"" encoding=""utf-8""?>
<!-- 
	This file contains client specific infomation.
-->
<LORVAFENClientConfig>
  <Header />
  <OpenPatientOnSingleHit>1</OpenPatientOnSingleHit>
  <DefaultClinicId>-1</DefaultClinicId>
  <PatientEventClinics>
    <Ids></Ids>
    <Names></Names>
  </PatientEventClinics>
  <Help>
    <SupportURL>http://127.0.0.1</SupportURL>
    <FAQURL>http://127.0.0.1</FAQURL>
  </Help>
  <Window>
    <DefaultWindowWidth>1024</DefaultWindowWidth>
    <DefaultWindowHeight>768</DefaultWindowHeight>
    <MaxWindowWidth>1024</MaxWindowWidth>
    <MaxWindowHeight>768</MaxWindowHeight>
  </Window>
  <Product>
    <ProductSiteURL>http://www.product-vendor.example/product</ProductSiteURL>
    <ProductOwnerURL>http://www.product-vendor.example</ProductOwnerURL>
  </Product>
  <BookingColorScheme>
  </BookingColorScheme>
  <Booking>
  </Booking>
</LORVAFENClientConfig>";
                    break;
                case "LORVAFENServerConfig.xml":
                    // Only serverUrl sits under Servers in this template. SetServerURLDirect finds
                    // it by tag name, wherever it is nested.
                    xmlString = @"<?xml version=""1.0"" encoding=""utf-8""?>
<!-- This file contains configuration properties used when communicating whith the LORVAFEN backend-->
<ServerConfig>
  <!-- Server information -->
  <Servers>
    <serverUrl>http://203.0.113.10:8080/TMTAKDEMO/XMLController</serverUrl>
  </Servers>
  <ServerTimeout>240000</ServerTimeout>
  <!-- Encoding information -->
  <HTTPCoding>UTF-8</HTTPCoding>
  <XMLCoding>UTF-8</XMLCoding>
  <!--Should application autoupdate - 0=false, 1=true -->
  <AutoUpdate>0</AutoUpdate>
  <!-- URL to application update -->
  <UpdateUrl>http://localhost:8001/CybeTor/update/updateversion.xml</UpdateUrl>
  <!-- File name used for mailmerge -->
  <MergeFileName>patient.doc</MergeFileName>
  <!-- File name for the helpfile placed in the \help folder -->
  <HelpFileName>lorvafen.chm</HelpFileName>
  <!-- Write XML communication to file - 0=false, 1=true -->
  <!-- NOTE: Not implemented
	<XMLDebug WriteXMLDebugToFile=""0"">
		 Valid paht/filename. 
		If empty, debug XML will be written to TMTXMLDebug.text in current users temp folder 
		<DebugFilename/>
	</XMLDebug>
	-->
</ServerConfig>";

                    break;
                case "LorviLinConfig.xml":
                    // This template has no encoding in its declaration. The whitespace after the
                    // closing root tag is allowed in XML and does not stop parsing.
                    xmlString = @"<?xml version=""1.0""?>
<LorviLinConfig>
  <!-- Specifications for statistics definitions -->
  <statisticDefinitions>
    <!--
      Paths where the statistics module should search for statistics 
	  definitions. The paths should be folders, not specific files.
    -->
    <searchPaths>
      <value>C:\progra~1\PrireRel\TM Tand\Statistics</value>
    </searchPaths>
  </statisticDefinitions>
  <!-- Specification for the database connection -->
  <databaseConnection>
    <server>DBSERVER01</server>
    <database>LORVAFEN_DEV_1_50_StatTest</database>
    <serverHistory>
      <value>dfhdgdfg</value>
      <value>DBSERVER01</value>
    </serverHistory>
    <databaseHistory>
      <value>LORVAFEN_DEV_1_50</value>
      <value>LORVAFEN_DEV_1_50_StatTest</value>
      <value>tmtdemojour</value>
      <value>tmtclinic</value>
    </databaseHistory>
    <useTrustedConnection>False</useTrustedConnection>
  </databaseConnection>
  <saveFile>
    <!--
      Should the file be saved automatically when the statistics are done
      running? If the <path> tag is empty or not present, this is ignored.
      If not present, false is assumed.
  	-->
    <saveAutomatically>True</saveAutomatically>
    <!--
      The name of the file the workbook is saved to when the statistics
	  gathering is done.
    -->
    <path>c:\statistik.xls</path>
    <!--
	  Should Excel overwrite without prompting? If the <path> tag is empty or not
	  present, this is ignored.
	  If not present, false is assumed.
	-->
    <overwrite>True</overwrite>
    <!--
      Should Excel close when the statistics gathering is done?
      If not present, false is assumed.
    -->
    <close>false</close>
    <addDate>True</addDate>
    <dateFormat>yyyyMMdd</dateFormat>
    <addTime>False</addTime>
    <timeFormat>HHmmss</timeFormat>
  </saveFile>
  <!-- 
    Specifications for column formatting in Excel.

    <type> The type of the column. This type correspondes to the internal type
    in the statistics module, not the type in excel. 
    
	Supported types are string, int

    <numberFormat> Contains the number format specifications found in Excel in
	the category Custom. Named categories are not allowed. This tag is optional,
	if it is not present, or empty, the standard formating will be used.
  -->
  <columnFormatings>
    <column>
      <!-- Text -->
      <type>string</type>
      <numberFormat>@</numberFormat>
    </column>
    <column>
      <!-- Number with no decimal places -->
      <type>int</type>
      <numberFormat>0</numberFormat>
    </column>
  </columnFormatings>
</LorviLinConfig>
                    ";
                    break;
            }

            if (xmlString != null)
            {
                XmlDocument xd = new XmlDocument();
                // Setting InnerXml parses the template and throws XmlException if it is malformed,
                // so each template must be well-formed XML. Comments in the template are kept in
                // the saved file.
                xd.InnerXml = xmlString;
                xd.Save(fullFileName);
            }
        }
	}
	#endregion

	#region ConfigurationWrapper
	/// <summary>
	/// Summary description for ConfigurationWrapper.
	/// </summary>
	[XmlRoot("ClientConfiguration", IsNullable=false)]
	public class ConfigurationWrapper
	{
		/// <summary>
		/// Null until set. The getter returns the stored array itself, so changes made through it
		/// change this wrapper's contents.
		/// </summary>
		private object[] _configurations;

		/// <summary>
		/// Empty constructor
		/// </summary>
		public ConfigurationWrapper()
		{
		}		
		
		/// <summary>
		/// Gets or sets the Configurations property.
		/// </summary>
		public object[] Configurations
		{
			get { return _configurations; }
			set { _configurations = value; }
		}
	}
	#endregion

	#region ClientConfig

    /// <summary>
    /// General configuration
    /// </summary>
    public class GeneralConfig : BaseConfig, PrireRel.Configuration.IGeneralConfig
    {
        /// <summary>
        /// This is a public, writable static field that FunctionID returns, so assigning it changes
        /// FunctionID for every GeneralConfig instance.
        /// </summary>
        public static string ConfigID = "1200";



        // Configuration
        string configFolder = Application.ExecutablePath.Substring(0, Application.ExecutablePath.LastIndexOf(System.IO.Path.DirectorySeparatorChar)) + "\\Config";
        /// <summary>
        /// Null here means no value has been set, which is different from any clinic or county id.
        /// </summary>
        private int? defaultClinicId = null;
        private int? defaultSearchCountyId = null;
        private string formText = null;
        private bool limitDefaultClinic = false;
        private bool limitDefaultHomeCounty = false;
        /// <summary>
        /// Both icons are excluded from serialization by XmlIgnore, so they stay null until code
        /// assigns them.
        /// </summary>
        private System.Drawing.Icon _NetworkOnIcon = null;
        private System.Drawing.Icon _NetworkOffIcon = null;
        private bool useAlternateIcon = false;

        
        public override string FunctionID
        {
            get { return ConfigID; }
        }

        public override string FunctionName
        {
            get { return "General"; } 
        }

        #region PrireRel.Configuration.IGeneralConfig Members

        // Configuration
        public string ConfigFolder
        {
            get { return configFolder; }
            set { configFolder = value;  }
        }

        public int? DefaultClinicId
        {
            get { return defaultClinicId; }
            set { defaultClinicId = value; }
        }

        public string FormText
        {
            get { return formText; }
            set { formText = value; }
        }

        [XmlIgnore]
        public System.Drawing.Icon NetworkOffIcon
        {
            get { return _NetworkOffIcon; }
            set { _NetworkOffIcon = value; }
        }

        [XmlIgnore]
        public System.Drawing.Icon NetworkOnIcon
        {
            get { return _NetworkOnIcon; }
            set { _NetworkOnIcon = value; }
        }

        public int? DefaultSearchCountyId
        {
            get { return defaultSearchCountyId; }
            set { defaultSearchCountyId = value; }
        }

        public bool UseAlternateIcon
        {
            get { return useAlternateIcon; }
            set { useAlternateIcon = value; }
        }

        public bool LimitDefaultClinic
        {
            get { return limitDefaultClinic; }
            set { limitDefaultClinic = value; }
        }

        public bool LimitDefaultHomeCounty
        {
            get { return limitDefaultHomeCounty; }
            set { limitDefaultHomeCounty = value; }
        }

        #endregion
    }
    #endregion

	#region ServerConfig
	/// <summary>
	/// This class contains server configurations used
	/// when communicating with the server
	/// </summary>
	public class ServerConfig : BaseConfig, PrireRel.Configuration.IServerConfig
	{
        /// <summary>
        /// Like GeneralConfig.ConfigID, this field is writable, and FunctionID reads it on every
        /// call.
        /// </summary>
        public static string ConfigID = "1300";


		// Server
		private string serverURL = "http://localhost:8080/CYBETOR/XMLController";
		/// <summary>
		/// These numbers are used whenever nothing else sets them. Their units are not defined in
		/// this class.
		/// </summary>
		private int dataTimeout =  5;
		// Encoding
		private System.Text.Encoding hTTPCoding = System.Text.Encoding.UTF8;
		private int basicDataTimeout =  500;
		private int serverTimeout =  600000;
		private System.Text.Encoding xMLCoding = System.Text.Encoding.UTF8;
	
		public override string FunctionID
		{
            get { return ConfigID; }
		}

		public override string FunctionName
		{
			get { return "Server"; } 
		}

        #region PrireRel.Configuration.IServerConfig Members

        public string ServerURL
        {
            get { return serverURL;  }
            set { serverURL = value; }
        }

        public int BasicDataTimeout
        {
            get { return basicDataTimeout; }
            set { basicDataTimeout = value; }
        }

        public int DataTimeout
        {
            get { return dataTimeout; }
            set { dataTimeout = value; }
        }

        [XmlIgnore]
        public System.Text.Encoding HTTPCoding
        {
            get { return hTTPCoding;  }
            set { hTTPCoding = value; }
        }

        public int ServerTimeout
        {
            get { return serverTimeout; }
            set { serverTimeout = value; }
        }

        [XmlIgnore]
        public System.Text.Encoding XMLCoding
        {
            get { return xMLCoding; }
            set { xMLCoding = value; }
        }

        #endregion
    }
	#endregion

	#region JournalConfig
	/// <summary>
	/// This class contains settings for journal printing
	/// </summary>
	public class JournalConfig : BaseConfig, PrireRel.Configuration.IJournalConfig
	{
        public static string ConfigID = "1400";



		// Values
		System.Collections.ArrayList journalPhrases;
		/// <summary>
		/// Both fields stay null until set. JournalPhrases is an untyped ArrayList, so element
		/// types are not checked when items are added.
		/// </summary>
		string journalStandardElements;
	
		
		public override string FunctionID
		{
			get { return ConfigID; }
		}

		public override string FunctionName
		{
			// JournalConfig and PrinterConfig both report "Print", so FunctionName alone cannot
			// tell them apart; FunctionID can.
			get { return "Print"; } 
		}

		#region IJournalConfig Members

		public System.Collections.ArrayList JournalPhrases
		{
			get
			{
				return journalPhrases;
			}
			set
			{
				journalPhrases = value;
			}
		}

		public string JournalStandardElements
		{
			get
			{
				return journalStandardElements;
			}
			set
			{
				journalStandardElements = value;
			}
		}

		#endregion

		public void Save()
		{
			// No reference to this instance is passed, so what gets written depends entirely on
			// ConfigFactory.save.
			ConfigFactory.save();
		}
	}
	#endregion

	#region PrinterConfig
	/// <summary>
	/// This class contains settings for printer
	/// </summary>
	public class PrinterConfig : BaseConfig, PrireRel.Configuration.IPrinterConfig
	{
        public static string ConfigID = "1500";


		// Printer
		private string printerName;
		/// <summary>
		/// All four printer settings start as null, which means none has been chosen.
		/// </summary>
		private string printerPaperSource;
		private string cardPrinterName;
		private string cardPrinterPaperSource;
	
		public override string FunctionID
		{
			get { return ConfigID; }
		}

		public override string FunctionName
		{
			get { return "Print"; } 
		}

		#region Interface implemenation
		public string PrinterName
		{
			get { return printerName;  }
			set { printerName = value; }
		}

		public string PrinterPaperSource
		{
			get { return printerPaperSource;  }
			set { printerPaperSource = value; }
		}

		public string CardPrinterName
		{
			get { return cardPrinterName;  }
			set { cardPrinterName = value; }
		}

		public string CardPrinterPaperSource
		{
			get { return cardPrinterPaperSource;  }
			set { cardPrinterPaperSource = value; }
		}
		#endregion
	}
	#endregion

	#region ScannerConfig

	/// <summary>
	/// Unlike the other BaseConfig classes, this one has no static ConfigID; its FunctionID is the
	/// fixed literal "5123".
	/// </summary>
	public class ScannerConfig : BaseConfig
	{
		/// <summary>
		/// Defaults are device id 0 and preview on, and they apply until values are assigned.
		/// </summary>
		int preferredDeviceId = 0;
		bool showPreview = true;

		public override string FunctionID
		{
			get { return "5123"; }
		}

		public override string FunctionName
		{
			get { return "Scanner"; }
		}

		public int PreferredDeviceId
		{
			get { return preferredDeviceId;  }
			set { preferredDeviceId = value; }
		}

		public bool ShowPreview
		{
			get { return showPreview;  }
			set { showPreview = value; }
		}
	}
	#endregion

    #region UserConfiguration
    /// <summary>
    /// User configuration
    /// </summary>
    [XmlRoot("UserConfiguration", Namespace="PrireRel.CybeTor.Config", IsNullable=false)]
    public class UserConfiguration : PrireRel.Framework.UserConfiguration
    {

        /// <summary>
        /// XmlSerializer needs a public parameterless constructor to create the object when
        /// deserializing.
        /// </summary>
        public UserConfiguration()
        {
        }

        /// <summary>
        /// The nullable ids use null for no default. The three booleans default to false, which
        /// turns off every clinic type filter.
        /// </summary>
        public int? DefaultClinicSearchTypeId { get; set; }
        public int? DefaultSearchCountyId { get; set; }
        public bool DefaultClinicSearchOrto { get; set; }
        public bool DefaultClinicSearchDental { get; set; }
        public bool DefaultClinicSearchPrimary { get; set; }

        // BookingList
        public string BookingListStatusComboSingleDayF7 { get; set; }
        /// <summary>
        /// There is one string for each pairing of SingleDay or DateSpan with F7 or F8; this class
        /// puts no limit on their format.
        /// </summary>
        public string BookingListStatusComboSingleDayF8 { get; set; }
        public string BookingListStatusComboDateSpanF7 { get; set; }
        public string BookingListStatusComboDateSpanF8 { get; set; }

        /// <summary>
        /// Null means no default phrase category has been stored.
        /// </summary>
        public int? DefaultPhraseCategory { get; set; }

    }
    #endregion
}
