/*
 * Holds static, process-wide lookup tables that the journal parser uses to recognise keywords and
 * anatomy locations, plus a colour and a font for each journal entry type. The static constructor
 * fills only the colour and font maps; one of the internal initialize overloads must run before
 * any keyword or anatomy lookup, or the map fields are still null. The XML path turns each named
 * keywordset into a case-insensitive map from text to Keyword, and the anatomyset into a map from
 * "major" or "major.minor" text to an id string. createKeywordFile builds such an XML file from an
 * OLE DB database, so the writer and the reader must agree on tag and set names. All state is
 * static, so every instance shares it.
 */
using System;
using System.Xml;
using System.IO;
using System.Data;
using System.Data.OleDb;
using System.Collections;
using System.Drawing;
using antlr;
using PrireRel.Journal.Parser.Model;
using System.Collections.Specialized;

namespace PrireRel.Journal.Parser
{
	/// <summary>
	/// Summary description for KeywordManager.
	/// </summary>
	public class KeywordManager : System.IDisposable
	{
		private const string XML_KEYWORDROOT_TAG = "tmtkeywords";
		private const string XML_KEYWORD_PATH = "/tmtkeywords/keywordset";
		
		/// <summary>
		/// Element and attribute names shared by the writer methods and the anatomy reader; the
		/// XPath queries in initialize(XmlDocument) spell "tmtkeywords", "keywordset", "name" and
		/// "anatomy" as literals, so renaming a tag here also needs those queries changed.
		/// </summary>
		private const string XML_KEYWORDSET_TAG = "keywordset";
		private const string XML_KEYWORDSET_NAME_ATT = "name";
		private const string XML_KEYWORD_TAG = "keyword";
		private const string XML_KEYWORD_ID_ATT = "id";
		private	const string XML_KEYWORD_DEFAULTTEXT_TAG = "defaulttext";
		private const string XML_KEYWORD_SHORTTEXT_TAG = "keytext";
		private const string XML_KEYWORD_ALIASTEXT_TAG = "aliastext";
		
		private const string XML_ANATOMYROOT_TAG = "anatomyset";
		private const string XML_ANATOMY_TAG = "anatomy";
		private const string XML_ANATOMY_ID_ATT = "id";
		private const string XML_ANATOMY_MAJOR_TAG = "majorlocation";
		private const string XML_ANATOMY_MINOR_TAG = "minorlocation";
		private const string XML_ANATOMY_FOCUS_TAG = "focus";
		private const string XML_ANATOMY_LATERALITY_TAG = "laterality";
		
		/// <summary>
		/// Declared above the Font fields because static field initializers run in textual order;
		/// placed below them, the fonts would be built while these still hold null and 0.
		/// </summary>
		static private string fontFamily = "Verdana";
		static private int fontSize = 8;		
		
		static public Color DIAGNOSIS_COLOR = Color.Blue;
		static public Font	DIAGNOSIS_FONT = new Font(fontFamily,fontSize,FontStyle.Bold);
		
		static public Color INTERVENTION_COLOR = Color.Red;
		static public Font	INTERVENTION_FONT = new Font(fontFamily,fontSize,FontStyle.Bold);
		
		static public Color MEDICATION_COLOR = Color.Green;
		static public Font	MEDICATION_FONT = new Font(fontFamily,fontSize,FontStyle.Bold);

		static public Color NOTE_COLOR = Color.Gray;
		static public Font	NOTE_FONT = new Font(fontFamily,fontSize,FontStyle.Italic);

		static public Color NUMBER_COLOR = Color.Black;
		static public Font NUMBER_FONT = new Font(fontFamily,fontSize,FontStyle.Regular);
		
		static public Color DEFAULT_COLOR = Color.Black;
		static public Font DEFAULT_FONT = new Font(fontFamily,fontSize,FontStyle.Regular);

		/// <summary>
		/// Keyed by the ToString name of a JournalEntry.EntryTypes value; only Diagnosis,
		/// Intervention, Medication and General are present, so any other name gives null from the
		/// indexer.
		/// </summary>
		static public Hashtable itemColorMap;
		static public Hashtable itemFontMap;

		/// <summary>
		/// Written as the keywordset name attribute by createKeywordFile and matched by the XPath
		/// filters in initialize(XmlDocument), so both sides change together.
		/// </summary>
		static private string DIAGNOSIS_NAME = "DIAGNOSIS-DATA";
		static private string INTERVENTION_NAME = "INTERVENTION-DATA";
		static private string MEDICATION_NAME = "MEDICATION-DATA";
		static private string MEDICATIONUNIT_NAME = "MEDICATIONUNIT-DATA";
		static private string SOFTPART_NAME = "SOFTPART-DATA";

		static private Hashtable diagnosisMap;
		static private Hashtable interventionMap;
		static private Hashtable medicationMap;
		/// <summary>
		/// Maps anatomy text ("major" or "major.minor") to the anatomy id as a string; unlike the
		/// keyword maps it is created case-sensitive, so lookups must match the letter case
		/// exactly.
		/// </summary>
		static public Hashtable anatomyMap;
		static private Hashtable medicationUnitMap;
		static private Hashtable softpartKeywordMap;
		/// <summary>
		/// Once true, both initialize(string) and initialize(XmlDocument) return without loading;
		/// only the hashtable overload replaces the maps regardless.
		/// </summary>
		static private bool isInitialized = false;

		/// <summary>
		/// Used as the anatomy key when tooth or jaw info is null, so the loaded anatomy data needs
		/// an entry whose major text equals it and whose minor text is empty.
		/// </summary>
		static public string defaultLocationId = "Hele patient";
		static public string mouthCavityLocationId = "Mundhulen";

		public const string upperJawId = "OK";
		public const string upperJawName = "Overkæbe";
		public const string lowerJawId = "UK";
		public const string lowerJawName = "Underkæbe";

		/// <summary>
		/// Static constructor
		/// </summary>
		static KeywordManager()
		{
			// Runs before the first use of the class, after all static field initializers, so the
			// fonts and colours already exist when Init puts them into the maps.
			Init();
		}
		
		/// <summary>
		/// Inits the manager.
		/// </summary>
		public static void Init()
		{
			// Each call builds new tables, so calling Init again replaces the maps instead of
			// hitting duplicate-key errors on Add.
			itemColorMap = new Hashtable();
			itemColorMap.Add(JournalEntry.EntryTypes.Diagnosis.ToString(),DIAGNOSIS_COLOR);
			itemColorMap.Add(JournalEntry.EntryTypes.Intervention.ToString(),INTERVENTION_COLOR);
			itemColorMap.Add(JournalEntry.EntryTypes.Medication.ToString(),MEDICATION_COLOR);
			itemColorMap.Add(JournalEntry.EntryTypes.General.ToString(),DEFAULT_COLOR);

			itemFontMap = new Hashtable();
			itemFontMap.Add(JournalEntry.EntryTypes.Diagnosis.ToString(),DIAGNOSIS_FONT);
			itemFontMap.Add(JournalEntry.EntryTypes.Intervention.ToString(),INTERVENTION_FONT);
			itemFontMap.Add(JournalEntry.EntryTypes.Medication.ToString(),MEDICATION_FONT);
			itemFontMap.Add(JournalEntry.EntryTypes.General.ToString(),DEFAULT_FONT);
		}
		
		/// <summary>
		/// Initializes the manager
		/// </summary>
		/// <param name="keywordFileName"></param>
		static internal void initialize(string keywordFileName)
		{ 
			// Only a successful load sets the flag; a missing file leaves it false, so a later
			// call with a valid path can still load.
			if(!isInitialized)
			{
				XmlDocument doc = new XmlDocument();
				// With no resolver, loading fetches no external DTDs or entities referenced by the
				// file.
				doc.XmlResolver = null;

				// The current directory matters because a relative keywordFileName is resolved
				// against it by File.Exists and Load.
				string str = Directory.GetCurrentDirectory();

				if(File.Exists(keywordFileName))
				{
				doc.Load(keywordFileName);
				KeywordManager.initialize(doc);
				isInitialized = true;
				}
				else
				{
                    System.Console.WriteLine("Error: Keyword file '" + keywordFileName + "' not found");
				}
			}
		}
		
		/// <summary>
		/// Initializes the manager
		/// </summary>
		/// <param name="doc"></param>
		static internal void initialize(XmlDocument doc)
		{ 
			if(!isInitialized)
			{
				// The keyword maps are case-insensitive, so "ABC" and "abc" are one key and only
				// the first one loaded is kept.
				diagnosisMap = CollectionsUtil.CreateCaseInsensitiveHashtable();
				interventionMap = CollectionsUtil.CreateCaseInsensitiveHashtable();
				medicationMap = CollectionsUtil.CreateCaseInsensitiveHashtable();
				anatomyMap = new Hashtable();
				medicationUnitMap = CollectionsUtil.CreateCaseInsensitiveHashtable();
				softpartKeywordMap = CollectionsUtil.CreateCaseInsensitiveHashtable();

				XmlNodeList keywordNodes;

				// Each query selects the keyword children of the keywordset whose name attribute
				// equals one set name; a set that is absent gives an empty list and leaves its map
				// empty.
				keywordNodes = doc.DocumentElement.SelectNodes("/tmtkeywords/keywordset[@name='" + DIAGNOSIS_NAME + "']/keyword");
				foreach(XmlNode keywordNode in keywordNodes)
				{
					processKeywordNode(keywordNode,diagnosisMap);
				}

				keywordNodes = doc.DocumentElement.SelectNodes("/tmtkeywords/keywordset[@name='" + INTERVENTION_NAME + "']/keyword");
				foreach(XmlNode keywordNode in keywordNodes)
				{
					processKeywordNode(keywordNode,interventionMap);
				}

				keywordNodes = doc.DocumentElement.SelectNodes("/tmtkeywords/keywordset[@name='" + MEDICATION_NAME + "']/keyword");
				foreach(XmlNode keywordNode in keywordNodes)
				{
					processKeywordNode(keywordNode,medicationMap);
				}

				keywordNodes = doc.DocumentElement.SelectNodes("/tmtkeywords/keywordset[@name='" + MEDICATIONUNIT_NAME + "']/keyword");
				foreach(XmlNode keywordNode in keywordNodes)
				{
					processKeywordNode(keywordNode,medicationUnitMap);
				}

				keywordNodes = doc.DocumentElement.SelectNodes("/tmtkeywords/keywordset[@name='" + SOFTPART_NAME + "']/keyword");
				foreach(XmlNode keywordNode in keywordNodes)
				{
					processKeywordNode(keywordNode,softpartKeywordMap);
				}

				keywordNodes = doc.DocumentElement.SelectNodes("/tmtkeywords/anatomyset/anatomy");
				foreach(XmlNode anatomyNode in keywordNodes)
				{
					Anatomy anatomy = new Anatomy();
					// The id comes from the attribute named "id", while keyword nodes take their
					// id from the first attribute by position.
					anatomy.Id = anatomyNode.Attributes.GetNamedItem("id").Value;
					
					foreach(XmlNode node in anatomyNode.ChildNodes)
					{
						// Focus and laterality are read into the Anatomy object but take no part
						// in the map key or value; only Id is stored.
						if(node.Name.Equals(XML_ANATOMY_MAJOR_TAG))
							anatomy.MajorText = node.InnerText;
						if(node.Name.Equals(XML_ANATOMY_MINOR_TAG))
							anatomy.MinorText = node.InnerText;
						if(node.Name.Equals(XML_ANATOMY_FOCUS_TAG))
							anatomy.Focus = node.InnerText;
						if(node.Name.Equals(XML_ANATOMY_LATERALITY_TAG))
							anatomy.Laterality = node.InnerText;
					}
					
					// Normalises missing or whitespace-only minor text to "", so it adds no
					// separator below: major "X" with minor " " gives key "X", and with minor "Y"
					// gives "X.Y".
					if(anatomy.MinorText == null || anatomy.MinorText.Trim().Length == 0)
						anatomy.MinorText = "";

                    string mapKey = anatomy.MinorText.Length > 0 ? "." + anatomy.MinorText : "";
					
					mapKey = anatomy.MajorText + mapKey;
					
					// On duplicate keys the first anatomy in document order wins;
					// createAnatomyEntries writes rows ordered by focus then laterality, so that
					// order decides which id is kept.
					if(!anatomyMap.ContainsKey(mapKey))
					{
						anatomyMap.Add(mapKey,anatomy.Id);
					}
				}
			}

		}

		/// <summary>
		/// Initializes the manager with the hashtables assigned as parameters.
		/// </summary>
		/// <param name="diagMap"></param>
		/// <param name="interMap"></param>
		/// <param name="medMap"></param>
		/// <param name="medUnitMap"></param>
		/// <param name="anatomyMap"></param>
		static internal void initialize(Hashtable diagMap,Hashtable interMap, Hashtable medMap, Hashtable medUnitMap, Hashtable anatomyMap,Hashtable sofpartKeywordMap)
		{ 
			// Replaces all six maps directly and sets the flag, so later file or XmlDocument calls
			// load nothing; the caller's tables are stored as given, and their key comparison
			// rules apply.
			diagnosisMap = diagMap;
			interventionMap = interMap;
			medicationMap = medMap;
			medicationUnitMap = medUnitMap;
			KeywordManager.anatomyMap = anatomyMap;
			softpartKeywordMap = sofpartKeywordMap;
			isInitialized = true;
		}

		/// <summary>
		/// Processes a keyword node
		/// </summary>
		/// <param name="keywordNode"></param>
		/// <param name="map"></param>
		static private void processKeywordNode(XmlNode keywordNode, Hashtable map)
		{
			// Takes the first attribute by position, whatever its name; createKeywordEntries
			// writes id as the only attribute, so files it produces satisfy this.
			string id = keywordNode.Attributes[0].Value;
			
			string key = null;
			XmlNode keyNode = null;
			
			// Handle default text			
			keyNode = keywordNode.SelectSingleNode(XML_KEYWORD_DEFAULTTEXT_TAG);		
			if(keyNode != null)			
			{
				key = keyNode.InnerText;
				// Empty texts are skipped, and a text already present keeps its first Keyword;
				// files from createKeywordEntries produce empty elements for null database values,
				// which are dropped here.
				if(key != null && key.Length > 0 && !map.ContainsKey(key))
				{
					map.Add(key,new Keyword(key,id));
				}
			}
		
			// Handle short text			
			keyNode = keywordNode.SelectSingleNode(XML_KEYWORD_SHORTTEXT_TAG);		
			if(keyNode !=  null)	 
			{
				key = keyNode.InnerText;
				if(key != null && key.Length > 0 && !map.ContainsKey(key))
				{
					map.Add(key,new Keyword(key,id));
				}
			}
		}

		/// <summary>
		/// Returns the map object itself, so changes a caller makes to it affect every later lookup
		/// in this class.
		/// </summary>
		public static Hashtable DiagnosisMapMod
		{
			get
			{
				return diagnosisMap;
			}
		}

		public static Hashtable InterventionMapMod
		{
			get
			{
				return interventionMap;
			}
		}

		public static Hashtable MedicationMapMod
		{
			get
			{
				return medicationMap;
			}
		}

		/// <summary>
		/// Returns true if the specified key is a known diagnosis
		/// </summary>
		/// <param name="key"></param>
		/// <returns></returns>		
		static public bool isDiagnosis(string key)
		{			
			// Requires an earlier initialize; the match ignores case, and a null key makes
			// Hashtable.ContainsKey throw ArgumentNullException.
			return diagnosisMap.ContainsKey(key);
		}
		
		/// <summary>
		/// Returns true if the specified key is a known intervention
		/// </summary>
		/// <param name="key"></param>
		/// <returns></returns>		
		static public bool isIntervention(string key)
		{
			return interventionMap.ContainsKey(key);
		}

		/// <summary>
		/// Returns true if the specified key is a known medication
		/// </summary>
		/// <param name="key"></param>
		/// <returns></returns>		
		static public bool isMedication(string key)
		{			
			return medicationMap.ContainsKey(key);
		}
		
		/// <summary>
		/// Return true if the specified key is a known medication unit
		/// </summary>
		/// <param name="key"></param>
		/// <returns></returns>
		static public bool isMedicationUnit(string key)
		{
			return medicationUnitMap.ContainsKey(key);
		}
		
		/// <summary>
		/// Gets the diagnosis keyword
		/// </summary>
		/// <param name="key"></param>
		/// <returns></returns>
		static public Keyword getDiagnosis(string key)
		{
			// The Hashtable indexer gives null for an unknown key, so this returns null instead of
			// throwing; the same holds for the other get methods.
			return (Keyword)diagnosisMap[key];			
		}
		
		/// <summary>
		/// Gets the Intervention keyword
		/// </summary>
		/// <param name="key"></param>
		/// <returns></returns>
		static public Keyword getIntervention(string key)
		{
			return (Keyword)interventionMap[key];			
		}
		
		/// <summary>
		/// Gets the medication keyword
		/// </summary>
		/// <param name="key"></param>
		/// <returns></returns>
		static public Keyword getMedication(string key)
		{
			return (Keyword)medicationMap[key];			
		}
		/// <summary>
		/// The soft-part map is filled only from a SOFTPART-DATA keywordset or from the hashtable
		/// overload; createKeywordFile writes no such set.
		/// </summary>
		public static Keyword getSoftPart(string key)
		{
			return (Keyword) softpartKeywordMap[key];
		}

		/// <summary>
		/// Gets the unit
		/// </summary>
		/// <param name="key"></param>
		/// <returns></returns>
		static public Keyword getMedicationUnit(string key)
		{
			return (Keyword)medicationUnitMap[key];			
		}

		/// <summary>
		/// Gets the diagnosis code
		/// </summary>
		/// <param name="key"></param>
		/// <returns></returns>
		static public string getDiagnosisCode(string key)
		{
			// Looks up like getDiagnosis and returns null both for an unknown key and when the
			// found keyword's GEPJCode is null.
			Keyword keyword = (Keyword)diagnosisMap[key];			
			return keyword != null ? keyword.GEPJCode : null;
		}

		/// <summary>
		/// Gets the intervention code
		/// </summary>
		/// <param name="key"></param>
		/// <returns></returns>
		static public string getInterventionCode(string key)
		{
			Keyword keyword = (Keyword)interventionMap[key];			
			return keyword != null ? keyword.GEPJCode : null;
		}
		
		/// <summary>
		/// Gets the medication code
		/// </summary>
		/// <param name="key"></param>
		/// <returns></returns>
		static public string getMedicationCode(string key)
		{
			Keyword keyword = (Keyword)medicationMap[key];			
			return keyword != null ? keyword.GEPJCode : null;
		}

		/// <summary>
		/// Gets the medication unit code
		/// </summary>
		/// <param name="key"></param>
		/// <returns></returns>
		static public string getMedicationUnitCode(string key)
		{
			Keyword keyword = (Keyword)medicationUnitMap[key];			
			return keyword != null ? keyword.GEPJCode : null;
		}

		/// <summary>
		/// Gets the list of diagnosis
		/// </summary>
		/// <returns></returns>
		static public ICollection getDiagnosisList()
		{
			// Contains every loaded default text and short text, so one keyword can appear under
			// two keys.
			return diagnosisMap.Keys;
		}
		
		/// <summary>
		/// Gets the list of interventions
		/// </summary>
		/// <returns></returns>
		static public ICollection getInterventionList()
		{
			return interventionMap.Keys;
		}
		
		/// <summary>
		/// Gets the list of medication
		/// </summary>
		/// <returns></returns>
		static public ICollection getMedicationList()
		{
			return medicationMap.Keys;
		}

		/// <summary>
		/// Gets the list of medication units
		/// </summary>
		/// <returns></returns>
		static public ICollection getMedicationUnitList()
		{
			return medicationUnitMap.Keys;
		}
		
		/// <summary>
		/// Returns the id of the tooth
		/// </summary>
		/// <param name="toothInfo"></param>
		/// <returns></returns>
		static public int getAnatomyCodeForTooth(string toothInfo)
		{
			// Worked case: with anatomyMap holding "X.Y" mapped to "12", passing "X.Y" returns 12;
			// passing null looks up defaultLocationId; an unknown key throws SemanticException,
			// and a non-numeric id makes Int32.Parse throw FormatException.
			string t_id = toothInfo;
			if(toothInfo == null)
				t_id = defaultLocationId;

			string matchedAnatomy = (string)anatomyMap[t_id];

			if(matchedAnatomy != null)
			{
				int anatomyInfo = Int32.Parse(anatomyMap[t_id].ToString());
				return anatomyInfo;
			}
			else
				throw new SemanticException("Ulovligt tand id");
		}
		
		/// <summary>
		/// Returns the id of the jaw
		/// </summary>
		/// <param name="jawInfo"></param>
		/// <returns></returns>
		static public int getAnatomyCodeForJaw(string jawInfo)
		{
			// Same lookup as getAnatomyCodeForTooth over the same anatomy map, differing only in
			// the exception message.
			string j_id = jawInfo;
			if(jawInfo == null)
				j_id = defaultLocationId;

			string matchedAnatomy = (string)anatomyMap[j_id];

			if(matchedAnatomy != null)
			{
				int anatomyInfo = Int32.Parse(anatomyMap[j_id].ToString());
				return anatomyInfo;
			}
			else
				throw new SemanticException("Ulovligt kæbe id");
		}
		
		/// <summary>
		/// Create an XML keyword file
		/// </summary>
		/// <param name="outputFilename">Output filename</param>
		/// <param name="conStr">Database connection string</param>
		static public void createKeywordFile(string outputFilename, string conStr)
		{
			OleDbConnection connection = null;
			
			try
			{
				XmlDocument doc = new XmlDocument();			
				// Every set is appended under this root, and the file is saved only after all five
				// queries succeed, so an exception partway writes no file.
				doc.LoadXml("<tmtkeywords></tmtkeywords>");				
				connection = new OleDbConnection(conStr);
				connection.Open();
				OleDbCommand command = new OleDbCommand();
				command.Connection = connection;				
				// The same command and connection are reused for every query, so each reader is
				// closed before the next ExecuteReader.
				command.CommandText = "SELECT DISTINCT KlassId,Begreb,Noegleord,Synonym FROM Klass WHERE KlassTypeID='TMTAA01' ORDER BY Begreb";
				OleDbDataReader readerOne = command.ExecuteReader();
				
				XmlNode keywordsetNode = doc.CreateElement(XML_KEYWORDSET_TAG);
				XmlAttribute keywordsetNameAttr = doc.CreateAttribute(XML_KEYWORDSET_NAME_ATT);
				keywordsetNameAttr.Value = DIAGNOSIS_NAME;
				keywordsetNode.Attributes.Append(keywordsetNameAttr);
				doc.DocumentElement.AppendChild(keywordsetNode);
				createKeywordEntries(doc,keywordsetNode,readerOne);
				readerOne.Close();
								
				command.CommandText = "SELECT DISTINCT KlassId,Begreb,Noegleord,Synonym FROM Klass WHERE KlassTypeID='TMTAA02' ORDER BY Begreb";
				keywordsetNode = doc.CreateElement(XML_KEYWORDSET_TAG);
				keywordsetNameAttr = doc.CreateAttribute(XML_KEYWORDSET_NAME_ATT);
				keywordsetNameAttr.Value = INTERVENTION_NAME;
				keywordsetNode.Attributes.Append(keywordsetNameAttr);
				doc.DocumentElement.AppendChild(keywordsetNode);
				readerOne = command.ExecuteReader();
				createKeywordEntries(doc,keywordsetNode,readerOne);
				readerOne.Close();
				
				command.CommandText = "SELECT DISTINCT KlassId,Begreb,Noegleord,Synonym FROM Klass WHERE KlassTypeID='TMTAA20' ORDER BY Begreb";
				keywordsetNode = doc.CreateElement(XML_KEYWORDSET_TAG);
				keywordsetNameAttr = doc.CreateAttribute(XML_KEYWORDSET_NAME_ATT);
				
				keywordsetNameAttr.Value = MEDICATION_NAME;				
				keywordsetNode.Attributes.Append(keywordsetNameAttr);
				doc.DocumentElement.AppendChild(keywordsetNode);
				readerOne = command.ExecuteReader();
				createKeywordEntries(doc,keywordsetNode,readerOne);
				readerOne.Close();

				// Only diagnosis, intervention, medication and medication-unit sets plus the
				// anatomyset are written; a file from this method yields an empty soft-part map
				// when loaded.
				command.CommandText = "SELECT DISTINCT KlassId,Begreb,Noegleord,Synonym FROM Klass WHERE KlassTypeID='TMTAQ' ORDER BY Begreb";
				keywordsetNode = doc.CreateElement(XML_KEYWORDSET_TAG);
				keywordsetNameAttr = doc.CreateAttribute(XML_KEYWORDSET_NAME_ATT);
				
				keywordsetNameAttr.Value = MEDICATIONUNIT_NAME;				
				keywordsetNode.Attributes.Append(keywordsetNameAttr);
				doc.DocumentElement.AppendChild(keywordsetNode);
				readerOne = command.ExecuteReader();
				createKeywordEntries(doc,keywordsetNode,readerOne);
				readerOne.Close();
				
				// Columns used by createAnatomyEntries: 0 id, 1 focus, 2 major text, 3 laterality,
				// 4 minor text; the right join keeps anatomy rows with no laterality match, whose
				// null minor text becomes empty, so their map key is the major text alone.
				command.CommandText = "SELECT Anatomi.AnatomiID, Anatomi.Fokus, Klass.Begreb, Anatomi.Lateralitet, Klass_1.Begreb, Klass_1.Forklaring FROM Klass AS Klass_1 RIGHT JOIN (Klass INNER JOIN Anatomi ON Klass.KlassID=Anatomi.Fokus) ON Klass_1.KlassID=Anatomi.Lateralitet ORDER BY Anatomi.Fokus, Anatomi.Lateralitet";
				keywordsetNode = doc.CreateElement(XML_ANATOMYROOT_TAG);				
				doc.DocumentElement.AppendChild(keywordsetNode);
				readerOne = command.ExecuteReader();
				createAnatomyEntries(doc,keywordsetNode,readerOne);
				readerOne.Close();

				doc.Save(outputFilename);
			}
			catch(Exception err)
			{
				System.Console.WriteLine(err.Message);
				System.Console.WriteLine(err.StackTrace);
				// The error is printed and then rethrown, so the caller still sees the failure;
				// the finally block closes the connection either way.
				throw err;
			}
			finally
			{
				if(connection != null && connection.State == System.Data.ConnectionState.Open)
					connection.Close();
			}
		}

		/// <summary>
		/// Expects columns 0 to 3 as id, default text, short text and alias text; column 1 is read
		/// with GetString, so a null there throws, while columns 2 and 3 turn a null into an empty
		/// string through ToString.
		/// </summary>
		static private void createKeywordEntries(XmlDocument doc, XmlNode node, OleDbDataReader reader)
		{
			XmlNode newNode = null;
			XmlNode childNode = null;
			
			while((reader.Read()))
			{
				newNode = doc.CreateElement(XML_KEYWORD_TAG);
			
				string id = reader[0].ToString();

				XmlAttribute attribute = doc.CreateAttribute("id");
				attribute.Value = id;
			
				newNode.Attributes.Append(attribute);
				// The keyword element is attached before its children are added; the order of the
				// child elements does not matter to processKeywordNode, which finds them by name.
				node.AppendChild(newNode);

				childNode = doc.CreateElement(XML_KEYWORD_DEFAULTTEXT_TAG);
				childNode.InnerText = reader.GetString(1);
				newNode.AppendChild(childNode);

				childNode = doc.CreateElement(XML_KEYWORD_SHORTTEXT_TAG);
				childNode.InnerText = reader[2].ToString();
				newNode.AppendChild(childNode);
				
				childNode = doc.CreateElement(XML_KEYWORD_ALIASTEXT_TAG);
				childNode.InnerText = reader[3].ToString();
				newNode.AppendChild(childNode);
			}
				
		}

		
		/// <summary>
		/// Writes one anatomy element per row in reader order; initialize(XmlDocument) later finds
		/// the children by name, and column 5 of the query is not used.
		/// </summary>
		static private void createAnatomyEntries(XmlDocument doc, XmlNode anatomySetNode, OleDbDataReader reader)
		{			
			XmlNode anatomyNode = null;
			XmlNode childNode = null;
			
			while(reader.Read())
			{
				string id = reader[0].ToString();
				anatomyNode = doc.CreateElement(XML_ANATOMY_TAG);
				
				XmlAttribute attribute = doc.CreateAttribute("id");
				attribute.Value = id;
				
				anatomyNode.Attributes.Append(attribute);
				anatomySetNode.AppendChild(anatomyNode);

				childNode = doc.CreateElement(XML_ANATOMY_FOCUS_TAG);
				childNode.InnerText = reader[1].ToString();
				anatomyNode.AppendChild(childNode);

				childNode = doc.CreateElement(XML_ANATOMY_MAJOR_TAG);
				childNode.InnerText = reader[2].ToString();
				anatomyNode.AppendChild(childNode);

				childNode = doc.CreateElement(XML_ANATOMY_LATERALITY_TAG);
				childNode.InnerText = reader[3].ToString();
				anatomyNode.AppendChild(childNode);

				childNode = doc.CreateElement(XML_ANATOMY_MINOR_TAG);
				childNode.InnerText = reader[4].ToString();
				anatomyNode.AppendChild(childNode);				
			}				
		}
			
		
		/// <summary>
		/// Create an XML location file
		/// </summary>
		/// <param name="outputFilename">Output filename</param>
		static public void createLocationFile(string outputFilename)
		{
			// Unlike createKeywordFile, this takes no connection string parameter and prints
			// errors without rethrowing, so a failure leaves no output file and the caller is not
			// told.
			OleDbConnection connection = null;
			
			try
			{
				string conStr = "Provider=Microsoft.Jet.OLEDB.4.0;Password='';User ID=Admin;Data Source='C:\\Projects\\LORVAFEN-Journal\\Journal GEPJ 002.mdb'";				
				connection = new OleDbConnection(conStr);
				connection.Open();

				DataSet anatomySet = new DataSet("LORVAFENAnatomi");

				OleDbDataAdapter myCommand = new OleDbDataAdapter();
				myCommand.SelectCommand = new OleDbCommand("", connection);
				// The DataSet gets one table with the id and text columns of the matching rows,
				// and WriteXml writes it in the DataSet's own XML layout, not the tmtkeywords
				// layout read by initialize.
				string SQL = "SELECT DISTINCT KlassId,Begreb FROM Klass WHERE KlassTypeID='TMTB' ORDER BY Begreb";
				OleDbCommand myFillSelect = new OleDbCommand(SQL, connection);
				myCommand.SelectCommand = myFillSelect;
				myCommand.Fill(anatomySet);
				anatomySet.WriteXml(outputFilename);				
			}
			catch(Exception err)
			{
				System.Console.WriteLine(err.Message);
				System.Console.WriteLine(err.StackTrace);
			}
			finally
			{
				if(connection != null && connection.State == System.Data.ConnectionState.Open)
					connection.Close();
			}
		}

		/// <summary>
		/// Nothing is released here; the maps and fonts are static and stay in place after an
		/// instance is disposed.
		/// </summary>
		public void Dispose()
		{
		}
	}
}
