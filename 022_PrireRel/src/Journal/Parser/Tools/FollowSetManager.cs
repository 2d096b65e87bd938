using System;
using System.Collections;
using System.Data;
using System.Xml;
using System.IO;

using PrireRel.Journal.Parser.Exceptions;
using PrireRel.Journal.Parser.Model;

namespace PrireRel.Journal.Parser.Tools
{
	/**
	 * Reads the followset configuration file and prepares followsets for quick lookup.
	 */
	public class FollowSetManager
	{
		// XML element names for followset XML configuration file.
		private const string XML_RULE_TAG = "rule";
		private const string XML_RULE_ID_ATT = "id";
		private const string XML_FOLLOW_TOKEN_TAG = "follow-token";

		// XML element names for special tokens XML configuration file.
		private const string XML_TOKENROOT_TAG = "standardtokens";
		private const string XML_TOKEN_TAG = "token";
		private const string XML_TOKEN_ID_ATT = "id";
		private const string XML_TOKENVALUE_TAG = "value";

		private const string XML_TOKENDISPLAYROOT_TAG = "tokendisplaytext";
		private const string XML_TOKEN_NAME_ATT = "name";


		/**
		 * Marker in the grammar file after which the token definitions start.
		 */
		public const String DISPLAY_TOKEN_START = "LORVAFENTokenReader";

		/**
		 * This is the name of the default rule.
		 */
		public const String DEFAULT_RULE_NAME = "emptyInput";

		/**
		 * This is the default DIAGNOSIS token used as the default token when the followset is empty.
		 */
		internal const String DEFAULT_DIAGNOSIS_TOKEN = "DIAGNOSIS";

		/**
		 * This is the default INTERVENTION token used as the default token when the followset is empty.
		 */
		internal const String DEFAULT_INTERVENTION_TOKEN = "INTERVENTION";

		/**
		 * This is the default MEDICATION token used as the default token when the followset is empty.
		 */
		internal const String DEFAULT_MEDICATION_TOKEN = "MEDICATION";

		/**
		 * This is the default MEDICATION unit token used as the default token when the followset is empty.
		 */
		internal const String DEFAULT_MEDICATIONUNIT_TOKEN = "UNIT";

		/**
		 * This is the default NOTE token used as the default token when the followset is empty.
		 */
		internal const String DEFAULT_NOTE_TOKEN = "NOTE";

		/**
		 * This is the default NUM_INT token used as the default token to accept integer input.
		 */
		internal const String DEFAULT_NUMINT_TOKEN = "NUM_INT";

		/**
		 * Key: (String - ruleName), value: (String[] - token list).
		 */
		private Hashtable followSetTokenMap;

		/**
		 * Key: (String - ruleName), value: (String[] - display token list).
		 */
		private Hashtable followSetDisplayTokenMap;

		// <token name, display text>
		private static Hashtable tokenDisplayMap = new Hashtable();

		public DataSet dsFollowSet;
		public Hashtable tokenViewMap;

		public FollowSetManager(String configFilename)
		{
			XmlDocument doc = new XmlDocument();
			doc.Load(configFilename);

			initialize(doc);
		}

		public FollowSetManager(XmlDocument doc)
		{
			initialize(doc);
		}

		private void initialize(XmlDocument config)
		{
			// The display map is static, so it must be loaded before createFollowSetMaps reads
			// it, and loading a config whose names are already present overwrites their entries.
			initializeTokenDisplayMap(config); // must be defined before createFollowSetMaps
			createFollowSetMaps(config);
			dsFollowSet = createFollowSet(config);
			// Views are built over the Items table, so this step needs both dsFollowSet and
			// followSetTokenMap in place.
			tokenViewMap = createFollowSetDataViewMap(dsFollowSet, followSetTokenMap);
		}

		/**
		 * Create followSetToken and followSetDisplay token hashtables.
		 * @param	doc
		 */
		private void createFollowSetMaps(XmlDocument doc)
		{
			followSetTokenMap = new Hashtable();
			followSetDisplayTokenMap = new Hashtable();

			// Extract followset rules.
			XmlNodeList rules = doc.GetElementsByTagName(XML_RULE_TAG);
			foreach (XmlNode rule in rules)
			{
				// Every rule element must carry an id attribute; a missing one throws here.
				String ruleName = rule.Attributes.GetNamedItem(XML_RULE_ID_ATT).Value;
				Hashtable tokenMap = new Hashtable();
				// Only the first child of each rule is searched for follow-token elements, so
				// tokens placed directly under the rule are ignored.
				foreach (XmlNode node in rule.FirstChild.ChildNodes)
				{
					if (node.Name.Equals(XML_FOLLOW_TOKEN_TAG))
					{
						String token = node.InnerText;
						// Using a Hashtable as a set drops duplicate tokens, so the order of
						// tokenArray follows hash order rather than file order.
						tokenMap[token] = null;
					}
				}
				ArrayList tokenList = new ArrayList(tokenMap.Keys);
				String[] tokenArray = (String[])tokenList.ToArray(typeof(String));
				// Rules with no follow tokens get no entry, so lookups for them return null.
				if (tokenArray.Length > 0)
				{
					String[] displayTokenArray = new String[tokenArray.Length];
					for (int i = 0; i < tokenArray.Length; i++)
					{
						displayTokenArray[i] = FollowSetManager.getTokenDisplayText(tokenArray[i]);
					}
					// Only the display array is sorted; it no longer lines up by index with
					// tokenArray.
					Array.Sort<string>(displayTokenArray);
					followSetTokenMap.Add(ruleName, tokenArray);
					followSetDisplayTokenMap.Add(ruleName, displayTokenArray);
				}
			}


			String[] defaultDiagnosisTokens = {DEFAULT_DIAGNOSIS_TOKEN, DEFAULT_INTERVENTION_TOKEN, DEFAULT_NOTE_TOKEN};

			String[] displayDefaultDiagnosisTokens = new String[defaultDiagnosisTokens.Length];
			for (int i = 0; i < defaultDiagnosisTokens.Length; i++)
			{
				displayDefaultDiagnosisTokens[i] = FollowSetManager.getTokenDisplayText(defaultDiagnosisTokens[i]);
			}
			Array.Sort<string>(displayDefaultDiagnosisTokens);
			// Add throws if the config already defines a rule named emptyInput.
			followSetTokenMap.Add(DEFAULT_RULE_NAME, defaultDiagnosisTokens);
			followSetDisplayTokenMap.Add(DEFAULT_RULE_NAME, displayDefaultDiagnosisTokens);
		}

		/**
		 * This creates a DataSet with data tables containing followset data.
		 * The "Items" table contains the columns: Text, Type, Token; the "Tokens" table contains the column Text.
		 * @param doc a xml document representation of the token definition file containing 
		 *            <standardtokens><token id="tokenname"><value>tokenvalue</value></token></standardtokens>
		 * @return the DataSet holding the followset tables
		 */
		private DataSet createFollowSet(XmlDocument doc)
		{
			DataSet resultDataSet = new DataSet("FollowSet");
			DataTable followSetDataTable = new DataTable("Items");
			followSetDataTable.Columns.Add(new DataColumn("Text", typeof(String)));
			followSetDataTable.Columns.Add(new DataColumn("Type", typeof(String)));
			followSetDataTable.Columns.Add(new DataColumn("Token", typeof(String)));
			resultDataSet.Tables.Add(followSetDataTable);
			DataTable followSetToken = new DataTable("Tokens");
			followSetToken.Columns.Add(new DataColumn("Text", typeof(String)));
			resultDataSet.Tables.Add(followSetToken);

			//lorvafen token 
			XmlNodeList tokensList = doc.DocumentElement.SelectNodes(XML_TOKENROOT_TAG + "/" + XML_TOKEN_TAG);
			XmlAttribute att;
			String ruleName, tokenValue;
			foreach (XmlNode node in tokensList)
			{
				att = node.Attributes[XML_TOKEN_ID_ATT];
				if (att != null)
				{
					ruleName = att.Value;
					// Each child element becomes its own row; a token with no value children still
					// gets a Tokens row and so a view that matches nothing.
					foreach (XmlNode child in node.ChildNodes)
					{
						tokenValue = child.InnerText.Trim();
						string[] tokenRow = { tokenValue, JournalEntry.EntryTypes.General.ToString(), ruleName };
						followSetDataTable.Rows.Add(tokenRow);
					}
					string[] tokenDataTableRow = { ruleName };
					followSetToken.Rows.Add(tokenDataTableRow);
				}
			}

			// Create a follow-set for Diagnosis: diagnose keywords
			ICollection diagnosisColl = KeywordManager.getDiagnosisList();
			foreach (String diagnosisKeyword in diagnosisColl)
			{
				string[] tokenRow = { diagnosisKeyword, JournalEntry.EntryTypes.Diagnosis.ToString(), DEFAULT_DIAGNOSIS_TOKEN };
				followSetDataTable.Rows.Add(tokenRow);
			}
			string[] tokenDataTableRowDiagnosis = { DEFAULT_DIAGNOSIS_TOKEN };
			followSetToken.Rows.Add(tokenDataTableRowDiagnosis);


			// Create a follow-set for Intervention: intervention keywords
			ICollection interventionColl = KeywordManager.getInterventionList();
			foreach (String interventionKeyword in interventionColl)
			{
				string[] tokenRow = { interventionKeyword, JournalEntry.EntryTypes.Intervention.ToString(), DEFAULT_INTERVENTION_TOKEN };
				followSetDataTable.Rows.Add(tokenRow);
			}
			string[] tokenDataTableRowIntervention = { DEFAULT_INTERVENTION_TOKEN };
			followSetToken.Rows.Add(tokenDataTableRowIntervention);


			// Create a follow-set for Medication: medication keywords
			ICollection medicationColl = KeywordManager.getMedicationList();
			foreach (String medicationKeyword in medicationColl)
			{
				string[] tokenRow = { medicationKeyword, JournalEntry.EntryTypes.Medication.ToString(), DEFAULT_MEDICATION_TOKEN };
				followSetDataTable.Rows.Add(tokenRow);
			}
			string[] tokenDataTableRowMedication = { DEFAULT_MEDICATION_TOKEN };
			followSetToken.Rows.Add(tokenDataTableRowMedication);


			// Create a follow-set for medication units: medication unit keywords
			ICollection medicationUnitColl = KeywordManager.getMedicationUnitList();
			foreach (String medicationUnitKeyword in medicationUnitColl)
			{
				string[] tokenRow = { medicationUnitKeyword, JournalEntry.EntryTypes.General.ToString(), DEFAULT_MEDICATIONUNIT_TOKEN };
				followSetDataTable.Rows.Add(tokenRow);
			}
			string[] tokenDataTableRowMedicationUnit = { DEFAULT_MEDICATIONUNIT_TOKEN };
			followSetToken.Rows.Add(tokenDataTableRowMedicationUnit);


			// Create a follow-set for NUM_INT: 0-9
			for (int i = 0; i < 10; i++)
			{
				String numInt = i.ToString();
				string[] tokenRow = { numInt, JournalEntry.EntryTypes.General.ToString(), DEFAULT_NUMINT_TOKEN };
				followSetDataTable.Rows.Add(tokenRow);
			}
			string[] tokenDataTableRowNumInt = { DEFAULT_NUMINT_TOKEN };
			followSetToken.Rows.Add(tokenDataTableRowNumInt);

			return resultDataSet;
		}

		private Hashtable createFollowSetDataViewMap(DataSet ds, Hashtable ruleTokenMap)
		{
			Hashtable result = new Hashtable();

			DataTable dataTable = ds.Tables["Items"];
			DataTable tokenTable = ds.Tables["Tokens"];
			for (int i = 0; i < tokenTable.Rows.Count; i++)
			{
				DataRow currentRow = tokenTable.Rows[i];
				String token = currentRow[0].ToString();
				DataView view = new DataView(dataTable);
				view.RowFilter = "Token='" + escapeFilterValue(token) + "'";
				view.Sort = "Text ASC";
				// The first view for a name wins; a rule id equal to a token name keeps the token
				// view.
				if (!result.ContainsKey(token))
				{
					result.Add(token, view);
				}
			}

			foreach (String key in ruleTokenMap.Keys)
			{
				// Create view
				DataView view = new DataView(dataTable);
				System.Text.StringBuilder strBuild = new System.Text.StringBuilder("Token IN (");
				string[] followSet = (String[])ruleTokenMap[key];
				// Builds "Token IN ('A', 'B')"; the last item is written after the loop to close
				// the list without a trailing comma. A rule map entry is never empty, since
				// createFollowSetMaps skips empty rules.
				for (int i = 0; i < followSet.Length - 1; i++)
				{
					strBuild.Append("'" + escapeFilterValue(followSet[i]) + "', ");
				}
				strBuild.Append("'" + escapeFilterValue(followSet[followSet.Length - 1]) + "')");
				view.RowFilter = strBuild.ToString();
				view.Sort = "Text ASC";
				if (!result.ContainsKey(key))
				{
					result.Add(key, view);
				}
			}

			return result;
		}

		/**
		 * Escapes a value for use inside a quoted DataView filter literal.
		 */
		private static String escapeFilterValue(String value)
		{
			// Doubles single quotes so a value like O'X stays one literal, becoming 'O''X'.
			return value == null ? value : value.Replace("'", "''");
		}

		/**
		 * Initializes the token display mapping.
		 */
		private static void initializeTokenDisplayMap(XmlDocument doc)
		{
			XmlNodeList tokensList = doc.DocumentElement.SelectNodes(XML_TOKENDISPLAYROOT_TAG + "/" + XML_TOKEN_TAG);
			XmlAttribute att;
			String tokenName, tokenValue;
			foreach (XmlNode node in tokensList)
			{
				att = node.Attributes[XML_TOKEN_NAME_ATT];
				if (att != null)
				{
					tokenName = att.Value;
					tokenValue = node.InnerText.Trim();
					// A token name listed again replaces the earlier display text.
					tokenDisplayMap[tokenName] = tokenValue;
				}
			}
		}

		/**
		 * Return token values as new DataView.
		 * @param	token		token for which the followset defines tokens of type token
		 * @param	exclusionList	list of excluded tokens i.e. these tokens are never returned in the DataView.
		 * @return	a DataView with a followset corresponding to the requested token.
		 */
		private DataView getTokenValuesView(String token, String[] exclusionList)
		{
			DataView resultDataView = (DataView)tokenViewMap[token];
			if (resultDataView != null)
			{
				resultDataView = createExclusionFilteredView(resultDataView, exclusionList);
				return resultDataView;
			}
			else
				return null;
		}

		/**
		 * Return token values as new DataView.
		 * @param	rule
		 * @param	exclusionList	list of excluded tokens
		 * @return
		 */
		private DataView getRuleTokenValuesView(String rule, String[] exclusionList)
		{
			DataView resultDataView = (DataView)tokenViewMap[rule];
			if (resultDataView != null)
			{
				resultDataView = createExclusionFilteredView(resultDataView, exclusionList);
				return resultDataView;
			}
			else
				return null;
		}

		/**
		 * Clones the input DataView and applies a new RowFilter using the parameters from the input DataView
		 * and extending the filter using the exclusionList.
		 * @param	dv	DataView to filter
		 * @param exclusionList	list of tokens to exclude in the resulting DataView
		 * @return new filtered view source from the input DataView
		 */
		private DataView createExclusionFilteredView(DataView dv, String[] exclusionList)
		{
			if (exclusionList != null)
			{
				// A new view is made so the cached view in tokenViewMap keeps its own filter.
				DataView resultView = new DataView(dv.Table);
				resultView.Sort = dv.Sort;
				System.Text.StringBuilder filterBuild = new System.Text.StringBuilder(dv.RowFilter);
				foreach (String token in exclusionList)
				{
					// Each exclusion is ANDed onto the base filter, for example "Token='X' AND
					// Token <> 'Y'".
					filterBuild.Append(" AND Token <> '" + escapeFilterValue(token) + "'");
				}
				resultView.RowFilter = filterBuild.ToString();
				return resultView;
			}
			return dv;
		}

		/**
		 * Returns a new array where all elements in the exclusion are removed from the input.
		 * @param	exclusion	array of elements to be excluded
		 * @return 	new array free of exclusion values
		 */
		private String[] filterArray(String[] input, String[] exclusion)
		{
			Hashtable exclusionTab = new Hashtable();
			foreach (String excToken in exclusion)
			{
				// Add throws if the exclusion list holds the same token twice.
				exclusionTab.Add(excToken, null);
			}

			ArrayList dynaList = new ArrayList();
			foreach (String token in input)
			{
				if (!exclusionTab.ContainsKey(token))
				{
					dynaList.Add(token);
				}
			}

			return (String[])dynaList.ToArray(typeof(String));
		}

		private String[] filterFollowSet(String[] fs, String[] exclusion)
		{
			return filterArray(fs, exclusion);
		}

		private String[] filterDisplayFollowSet(String[] fs, String[] exclusion)
		{
			String[] displayExclusion = new String[exclusion.Length];
			for (int i = 0; i < exclusion.Length; i++)
			{
				// Exclusions are given as token names but the display set holds display texts, so
				// they are mapped before filtering.
				displayExclusion[i] = FollowSetManager.getTokenDisplayText(exclusion[i]);
			}

			return filterArray(fs, displayExclusion);
		}

		/**
		 * Returns a String if an followset exists for the given rules. i.e. a token stream state.
		 * Otherwise an array with one element is returned,
		 * containing the message 'Invalid rule: 'rule''.
		 * 
		 * exclusionList is filtered out of the resulting followset.
		 * 
		 * @param rule			the rule for which a followset is sought.
		 * @param exclusionList	tokens excluded from the resulting set.
		 * @return a String array containing the follow set, or a String array with 
		 * an error message.
		 */
		public String[] getFollowSet(String rule, String[] exclusionList)
		{
			if (followSetTokenMap != null)
			{
				// A rule with no entry yields null here and gets the error array.
				String[] result = (String[])followSetTokenMap[rule];
				if (result == null)
					return new String[] {"Invalid rule: '" + rule + "'"};
				if (exclusionList != null)
				{
					String[] exFilter = filterFollowSet(result, exclusionList);
					return exFilter;
				}
				return result;
			}
			else
				return new String[] {"Invalid rule: '" + rule + "'"};
		}

		/**
		 * Returns an array of token display values. If invalid context (i.e. no follow set exist
		 * for the given context) the method returns an array containing one invalid context error message.
		 * 
		 * exclusionList is filtered out of the resulting followset.
		 * 
		 * @param rule			the rule for which a followset is sought.
		 * @param exclusionList	tokens excluded from the resulting set.
		 * @return	String[] of token display values.
		 */
		public String[] getDisplayFollowSet(String rule, String[] exclusionList)
		{
			if (followSetDisplayTokenMap != null)
			{
				// The display set is sorted; removing items keeps that order.
				String[] result = (String[])followSetDisplayTokenMap[rule];
				if (result == null)
					return new String[] {"Invalid rule: '" + rule + "'"};
				if (exclusionList != null)
				{
					String[] exFilter = filterDisplayFollowSet(result, exclusionList);
					return exFilter;
				}
				return result;
			}
			else
				return new String[] {"Invalid rule: '" + rule + "'"};
		}

		/**
		 * Returns an DataView with a followset for an actual recognition exception.
		 */
		public DataView getValidTokenView(JournalRecognitionException ex, String[] exclusionList)
		{
			// Expected token input has priority
			if (ex.ExpectedToken != null)
			{
				return getTokenValuesView(ex.ExpectedToken, exclusionList);
			}
			else
			{
				return getRuleTokenValuesView(ex.CurrentRuleName, exclusionList);
			}
		}

		/**
		 * Returns the display text associated with tokenName. If no display text exist the method
		 * returns tokenName.
		 */
		public static String getTokenDisplayText(String tokenName)
		{
			String displayValue = (String)tokenDisplayMap[tokenName];
			if (displayValue != null)
			{
				return displayValue;
			}
			return tokenName;
		}

		/**
		 * Adds the token definitions found in the grammar file to the followset file and saves the result.
		 * @param grammarFilename
		 * @param followsetFilename
		 * @param outputFilename
		 */
		public static void createFollowSetConfigFile(String grammarFilename, String followsetFilename, String outputFilename)
		{
			try
			{
				XmlDocument doc = new XmlDocument();
				doc.Load(followsetFilename);

				ArrayList tokenValues = null;

				XmlNode tokenRoot = doc.CreateElement(XML_TOKENROOT_TAG);
				doc.DocumentElement.AppendChild(tokenRoot); // Attach root element

				XmlNode tokenNode, valueNode;

				// Extract tokens from grammar-file
				using (StreamReader sr = new StreamReader(grammarFilename, System.Text.Encoding.Default))
				{
					String line;
					bool tokenSectionFound = false;
					String currentToken = null;
					char[] tokenDelimiter = {'|'};
					char[] trimChars = {' ', '"', '\''};
					while ((line = sr.ReadLine()) != null)
					{
						// The marker must come after position 0 on its line; a line starting with
						// it does not open the token section.
						if (!tokenSectionFound && line.IndexOf(DISPLAY_TOKEN_START) > 0)
						{
							tokenSectionFound = true;
						}
						line = line.Trim();
						if (tokenSectionFound && line.Length > 0)
						{
							// Check for start of token values definition
							int tokenStartInd = line.IndexOf(':');
							// A line starting with a quote is a value line even if it holds a
							// colon, so only unquoted "NAME:" lines start a token.
							if (tokenStartInd > 0 && !line.StartsWith("\""))
							{
								currentToken = line.Substring(0, tokenStartInd);
								tokenValues = new ArrayList();
								line = line.Substring(tokenStartInd + 1).TrimEnd(new char[] {});
							}
							// Check for end of token value definition
							int tokenEndInd = line.IndexOf(';');
							// Only a line that is exactly ";" ends the token; a semicolon after
							// values keeps currentToken set.
							if (tokenEndInd != -1 && line.Length == 1)
							{
								currentToken = null;
							}

							// Extract tokens
							if (currentToken != null && line.Trim().Length > 0)
							{
								String[] tokens = line.Split(tokenDelimiter);
								if (tokens != null && tokens.Length > 0)
								{
									// Every value line adds another token element with the same
									// id, so one token may span several elements.
									tokenNode = doc.CreateElement(XML_TOKEN_TAG);
									XmlAttribute idAttr = doc.CreateAttribute(XML_TOKEN_ID_ATT);
									idAttr.Value = currentToken;
									tokenNode.Attributes.Append(idAttr);
									tokenRoot.AppendChild(tokenNode);
									foreach (String tokenValue in tokens)
									{
										// Strips spaces and both quote kinds, so "'abc'" becomes
										// abc; empty pieces from a leading or trailing '|' are
										// dropped.
										String trimmedToken = tokenValue.Trim(trimChars);
										if (trimmedToken.Length > 0)
										{
											valueNode = doc.CreateElement(XML_TOKENVALUE_TAG);
											valueNode.InnerText = trimmedToken;
											tokenNode.AppendChild(valueNode);
										}
									}
								}
							}
						}
					}
				}

				doc.Save(outputFilename);
			}
			catch (System.IO.IOException ge)
			{
				// Only IO errors are caught, and then no output file is written; XML parse errors
				// propagate.
				Console.WriteLine("File not found: " + ge.Message);
			}
		}
	}
}
