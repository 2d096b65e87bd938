/*
 * Turns journal entry text into JournalEntry objects and computes completion suggestions for
 * partly typed text. An initialize overload must succeed once before any instance can be built; it
 * loads KeywordManager and the shared FollowSetManager. parseEntry parses with CariesJournalLexer
 * and CariesJournalParser, then rewrites each line's locations into anatomy codes. partialParse
 * instead turns the parse failure and CariesJournalParser's static last-token fields into a
 * FollowSet.
 */
using System;
using System.IO;
using System.Collections;
using System.Xml;
using PrireRel.Journal.Parser.Model;
using PrireRel.Journal.Parser.Exceptions;
using PrireRel.Journal.Parser.Tools;

namespace PrireRel.Journal.Parser
{
	/// <summary>
	/// Parses journals utilizing the ANTL Parser generator.
	/// </summary>
	public class JournalParser
	{
		public static FollowSetManager followSetManager;

		/** if true, the keyword and followset xml file are loaded */
		private static bool isInitialized = false;
		
		/// <summary>
		/// Fails with JournalParserException until one initialize overload has completed, so setup
		/// must run first.
		/// </summary>
		public JournalParser()
		{
			if (!isInitialized)
			{
				throw new JournalParserException("Parser not initialized!");
			}
		}
		/// <summary>
		/// A call after success does nothing. Each failure, including the null checks below, is
		/// rethrown with a "failed to initialize" prefix. If only the follow set step fails,
		/// KeywordManager is already loaded but isInitialized stays false.
		/// </summary>
		public static void initialize(XmlDocument keywordDoc, XmlDocument followSetDoc)
		{
			if (!isInitialized)
			{
				try
				{
					if(keywordDoc!= null)
					{
						KeywordManager.initialize(keywordDoc);
					}
					else
					{
						throw new JournalParserException("JournalParser Error: Keyword document is not set.");
					}

					if(followSetDoc != null)
					{
						followSetManager = new FollowSetManager(followSetDoc);
						isInitialized = true;
					}
					else
					{
						throw new JournalParserException("JournalParser Error: Follow set document is not set.");
					}
				}
				catch (Exception ex)
				{
					throw new JournalParserException("JournalParser failed to initialize: "+ex.Message);
				}
			}
		}

		public static void initialize(string keywordFilename, string followSetFilename)
		{
			if (!isInitialized)
			{
				try
				{
					if (File.Exists(keywordFilename))
					{
						KeywordManager.initialize(keywordFilename);
					}
					else
					{
						System.Console.WriteLine ("JournalParser Error: Keyword file '"+keywordFilename+"' not found.");
						throw new JournalParserException ("JournalParser Error: Keyword file '"+keywordFilename+"' not found.");
					}

					if (File.Exists(followSetFilename))
					{
						followSetManager =  new FollowSetManager(followSetFilename);
						isInitialized = true;
					}
					else
					{
						throw new JournalParserException ("JournalParser Error: Follow set file '"+followSetFilename+"' not found.");
					}
				}
				catch (Exception ex)
				{
					throw new JournalParserException ("JournalParser failed to initialize: "+ex.Message);
				}
			}
		}

		/// <summary>
		/// Unlike the other overloads it has no catch block, so an exception from
		/// KeywordManager.initialize propagates unwrapped.
		/// </summary>
		public static void initialize(Hashtable diagMap, Hashtable interMap, Hashtable medMap, Hashtable medUnitMap, Hashtable anatomyMap, Hashtable softPartKeywordMap, string followSetFilename)
		{
			if (!isInitialized)
			{
				KeywordManager.initialize(diagMap, interMap, medMap, medUnitMap, anatomyMap, softPartKeywordMap);
				
				if (File.Exists(followSetFilename))
				{
					followSetManager = new FollowSetManager(followSetFilename);
					isInitialized = true;
				}
				else
				{
					throw new JournalParserException ("JournalParser Error: Follow set file '"+followSetFilename+"' not found.");
				}
			}
		}

		/// <summary>
		/// These fields are static, so without this reset they would carry the previous parse's
		/// tokens into partialParse and getExclusionList.
		/// </summary>
		static void resetParser()
		{
			CariesJournalParser.lastMatchedToken = null;
			CariesJournalParser.lastMatchedTokenText = "";
			CariesJournalParser.lastEncounteredToken = null;
		}


		public JournalEntry parseEntry(string input)
		{
			resetParser();
			TextReader reader = new StringReader(input);
			CariesJournalLexer lexer = new CariesJournalLexer(reader);
			CariesJournalParser parser = new CariesJournalParser(lexer);
			try
			{
				JournalEntry entry = parser.journalEntry();
				entry = postProcessJournalEntry(entry);
				char[] toTrim2 = { '\r' };
				char[] toTrim3 = { '\n' };
				// Lines are split on '\r', and each piece then loses leading and trailing '\n'. So
				// "a", CR, LF, "b" gives ["a", "b"], while text joined by '\n' alone stays one
				// element with the newline inside.
				string[] lines = input.Split(toTrim2);
				for (var i1 = 0; i1 < lines.Length; i1++) lines[i1] = lines[i1].Trim(toTrim3);
				entry.InputLines = lines;
				return entry;
			}
			catch (antlr.TokenStreamRecognitionException e)
			{
				throw new JournalParserException(new JournalRecognitionException(e));
			}
			catch (JournalRecognitionException e)
			{
				throw new JournalParserException(e);
			}
			catch (antlr.RecognitionException e) // for empty input (first token failes on list of syntactic predicates)
			{
				throw new JournalParserException(new JournalRecognitionException(e, "emptyInput"));
			}
			catch (Exception e)
			{
				throw new JournalParserException(e);
			}
		}

		/// <summary>
		/// Null or empty input gets the start-rule set directly. Otherwise the text is lexed with "
		/// @" appended, and the method relies on the parse throwing; if it does not, the returned
		/// Status holds an error text.
		/// </summary>
		public FollowSet partialParse(string input)
		{
			CariesJournalParser parser = null;
			
			try
			{
				if (input == null || input.Length == 0)
				{
					return getFollowSetForEmptyInput("emptyInput", parser);
				}
				else
				{
					resetParser();

					string tokenInput = input + " @";
					TextReader reader = new StringReader(tokenInput);
                
					CariesJournalLexer lexer = new CariesJournalLexer(reader);
					parser = new CariesJournalParser(lexer);
                
					JournalEntry entry = parser.journalEntry();
					// This will never be executed unless journalEntry, parses a correct journal
					parser.journalEntry();
					return new FollowSet("Error - no exception caught!");
				}
			}
			catch (JournalRecognitionException e)
			{
				// Suggestions are built only when the failing token is DUMMY_TOKEN, ERROR_ID or
				// LOCATION_MODIFIER. For any other token the FollowSet returned has null Status
				// and no other property set.
				antlr.Token currentToken = CariesJournalParser.lastEncounteredToken;
				FollowSet result = new FollowSet(null);
                
				if(currentToken.Type != CariesJournalParserTokenTypes.DUMMY_TOKEN && 
					currentToken.Type != CariesJournalParserTokenTypes.ERROR_ID &&
					currentToken.Type != CariesJournalParserTokenTypes.LOCATION_MODIFIER)
					return result;
                
				// currentToken now means the last matched token; if nothing matched, the special
				// case below is skipped.
				currentToken = CariesJournalParser.lastMatchedToken;
				// Check for special case -possible cause of parse error = "and" or "with"
				// and only for starting rule is "emptyInput", handled in next method call.
				if(currentToken != null) 
				{
					if (e.CurrentRuleName.Equals("emptyInput") && 
						(currentToken.Type == CariesJournalParserTokenTypes.WITH ||
						 currentToken.Type == CariesJournalParserTokenTypes.AND))
					{
						return getFollowSetForEmptyInput("emptyInput", parser);
					}
				}

				
				string[] exclude = getExclusionList(parser);
                
				result.ValidTokenValuesView = followSetManager.getValidTokenView(e, exclude);
				
				// Without an expected token, the whole follow set of the rule where parsing
				// stopped is offered; otherwise only that one token is offered.
				if(e.ExpectedToken == null)
				{
					// Copy results to FollowSet class 
					result.ValidTokens = followSetManager.getFollowSet(e.CurrentRuleName, exclude);
					result.ValidDisplayTokens = followSetManager.getDisplayFollowSet(e.CurrentRuleName, exclude);
				}
				else
				{
					result.ValidTokens = new string[]{e.ExpectedToken};
					result.ValidDisplayTokens = new string[]{FollowSetManager.getTokenDisplayText(e.ExpectedToken)};
				}
				
				result.LastMatchedRule = e.CurrentRuleName;
				result.LastMatchedTokenValue = CariesJournalParser.lastMatchedTokenText;
				result.ExpectedToken = e.ExpectedToken;
				result.JournalException = e;
                
				return result;
			}
			catch (antlr.NoViableAltException)
			{
				return getFollowSetForEmptyInput("emptyInput", parser);
			}
			catch (Exception e)
			{
				return new FollowSet("Unexpected Error: "+e.Message);
			}
		}

		/// <summary>
		/// Builds start-rule suggestions from a JournalRecognitionException that has no cause. The
		/// token view ignores the exclusions that the token lists apply, and ExpectedToken is ""
		/// rather than null.
		/// </summary>
		private FollowSet getFollowSetForEmptyInput(string startRule, CariesJournalParser parser)
		{
			FollowSet result = new FollowSet(null);
                        
			JournalRecognitionException exception = new JournalRecognitionException((antlr.RecognitionException)null, startRule);

			string[] exclude = getExclusionList(parser);
        
			result.ValidTokenValuesView = followSetManager.getValidTokenView(exception, null);
			result.ValidTokens = followSetManager.getFollowSet(startRule, exclude);
			result.ValidDisplayTokens = followSetManager.getDisplayFollowSet(startRule, exclude);
			result.LastMatchedRule = startRule;
			result.ExpectedToken = "";
			result.JournalException = null;

			return result;
		}

		/// <summary>
		/// Returns {"INTERVENTION", "AND"} only when a token has been matched, a parser exists, and
		/// the line did not start with a diagnosis. Null means exclude nothing.
		/// </summary>
		private string[] getExclusionList(CariesJournalParser parser)
		{
			if(CariesJournalParser.lastMatchedToken != null && parser != null)
			{
				if(!parser.lineStartsWithDiagnosis)
				{
					string[] exclude = {"INTERVENTION", "AND"};
					return exclude;
				}
			}
			return null;
		}


		/// <summary>
		/// A line with a diagnosis is handled as a diagnosis line even if it also holds an
		/// intervention. A note-only line is copied when its Note is non-empty, dropped when it is
		/// "", and raises ArgumentException when the note and the other parts are all null.
		/// </summary>
		private JournalEntry postProcessJournalEntry(JournalEntry entry)
		{
			JournalEntry result = new JournalEntry();

			foreach (JournalLine line in entry.LineList)
			{
				if(line.Diagnosis != null)
				{
					processDiagnosisLine(result, line.Diagnosis);
				}
				else if(line.Intervention != null)
				{
					processInterventionLine(result, line.Intervention);
				}
				else if(line.Note != null && line.Note.Length > 0)
				{
					JournalLine newLine = new JournalLine();
					newLine.Note = line.Note;
					result.addLine(newLine);
				}
				else if ((line.Diagnosis == null) && (line.Intervention == null) && (line.Note == null))
				{
					var ar = new ArgumentException("The following line was successfully parsed:\n\n"+line+"\n\nHowever, contrary to expected, it contained none of the following elements:\n\nDiagnosis\nInterventions\nNotes");
					throw ar;
				}
			}
			return result;
		}

		// extracts tooth numbers, jaw names, and tooth ranges into one list
		private ArrayList getLocationList(DentalLocation loc)
		{
			// Sources are used in priority order: teeth, else a non-null range list, else jaws,
			// else the default location id. A null loc gives an empty list, and so does a non-null
			// but empty range list.
			ArrayList locationList = new ArrayList();

			if(loc != null)
			{
				if(loc.ToothList != null && loc.ToothList.Count > 0)
				{
					foreach (ToothInfo toothInfo in loc.ToothList)
					{
						if(toothInfo.SideList == null || toothInfo.SideList.Count == 0)
						{
							string tooth = toothInfo.Tooth;
							locationList.Add(tooth);
						}
						else
						{
							// A tooth with sides yields one entry per side: tooth "16" with sides
							// "a" and "b" gives "16.a" and "16.b".
							foreach (string side in toothInfo.SideList)
							{
								locationList.Add(toothInfo.Tooth + "." +side);
							}
						}
					}
				}
				else if(loc.ToothRangeList != null)
				{
					foreach(string tRange in loc.ToothRangeList)
					{
						ArrayList ranges = convertRangeToList(tRange);

						foreach(string tRef in ranges)
						{
							locationList.Add(tRef);
						}
					}
				}
				else if(loc.JawList != null && loc.JawList.Count > 0)
				{
					foreach (JawInfo jaw in loc.JawList)
					{
						locationList.Add(jaw.JawFullName);
					}
				}
				else
				{
					locationList.Add(KeywordManager.defaultLocationId);
				}
			}

			return locationList;
		}


		/// <summary>
		/// gepjDiag is the same object as diag, so locations are replaced in place. commonLoc ends
		/// as the last intervention location found; it fills interventions without a location, then
		/// the diagnosis if it has none.
		/// </summary>
		private void processDiagnosisLine(JournalEntry gepjEntry, Diagnosis diag)
		{
			JournalLine gepjLine = new JournalLine();
			Diagnosis gepjDiag = diag;
			gepjLine.Diagnosis = gepjDiag;
		    DentalLocation commonLoc = null;

			// extract tooth numbers, jaw names, and tooth ranges into one list
			ArrayList locationList = getLocationList(diag.Location);

			// The list is empty only when diag.Location is null or has an empty range list; in the
			// latter case the original location object stays.
			if(locationList.Count > 0)
			{
				string softPart = diag.Location != null ? diag.Location.SoftPart : null;
				gepjDiag.Location = getLocationFromToothList(locationList, softPart);
			}
            
			if (diag.InterventionList != null && diag.InterventionList.Count > 0)
			{
				foreach (Intervention intervention in diag.InterventionList)
				{
					// extract tooth numbers, jaw names, and tooth ranges into one list
					ArrayList interLocationList = getLocationList(intervention.Location);
                    
					if(interLocationList.Count > 0)
					{
						string softPart = intervention.Location != null ? intervention.Location.SoftPart : null;
						DentalLocation toothLoc = getLocationFromToothList(interLocationList, softPart);
						intervention.Location = toothLoc;
						commonLoc = toothLoc;
					}
				}
                
				if(commonLoc == null) // never found any toothnumber or tooth range
				{
					if(gepjDiag.Location != null)
					{
						commonLoc = gepjDiag.Location;
					}
					else
					{
						commonLoc = new DentalLocation(KeywordManager.getAnatomyCodeForTooth(null));
					}
				}
                
				// Example: a diagnosis with no location, intervention A at tooth 11 and
				// intervention B without a location. A gets its resolved location and commonLoc
				// becomes that object. B receives the same object, and the check below gives it to
				// the diagnosis too.
				foreach (Intervention intervention in diag.InterventionList)
				{
					if(intervention.Location == null)
					{
						intervention.Location = commonLoc;
					}
				}
			}

			if(gepjDiag.Location == null)
			{
				// No Tooth Numbers => use common loc or default to "allTeeth"
				if(commonLoc != null)
				{
					gepjDiag.Location = commonLoc;
				}
				else
				{
					gepjDiag.Location = new DentalLocation(KeywordManager.getAnatomyCodeForTooth(null));
				}
			}
			gepjEntry.addLine(gepjLine);
		}

		/// <summary>
		/// A single string uses the single-id constructor, and any other count fills AnatomyIds. A
		/// soft part name is stored as its KeywordManager GEPJCode.
		/// </summary>
		private DentalLocation getLocationFromToothList(ArrayList toothList, string softPart)
		{
			DentalLocation newLoc = null;

			// Find anatomy ids for all teeth in the location list
			int[] anatomyIdList = new int[toothList.Count];
			for (int i=0; i<toothList.Count; i++)
			{
				anatomyIdList[i] = KeywordManager.getAnatomyCodeForTooth((string)toothList[i]);
			}

			// Create a DentalLocation object based on the number of entries in teeth list
			if(anatomyIdList.Length == 1)
			{
				newLoc = new DentalLocation(anatomyIdList[0]);
			}
			else	// multiple teeth
			{
				newLoc = new DentalLocation();
				newLoc.AnatomyIds = anatomyIdList;
			}

			if(softPart != null)
			{
				newLoc.SoftPart = KeywordManager.getSoftPart(softPart).GEPJCode;
			}
            
			return newLoc;
		}

		/// <summary>
		/// Without location text, the intervention gets the fallback anatomy code. Location is
		/// replaced on the parsed Intervention object itself.
		/// </summary>
		private void processInterventionLine(JournalEntry gepjEntry, Intervention inter)
		{
			JournalLine gepjLine = new JournalLine();
			gepjLine.Intervention = inter;
		    DentalLocation toothLoc = null;
            
			// extract tooth numbers, jaw names, and tooth ranges into one list
			ArrayList locationList = getLocationList(inter.Location);

			if(locationList.Count > 0)
			{
				string softPart = inter.Location != null ? inter.Location.SoftPart : null;
				toothLoc = getLocationFromToothList(locationList, softPart);
			}
			else
			{
				toothLoc = new DentalLocation(KeywordManager.getAnatomyCodeForTooth(null));
			}
            
			gepjLine.Intervention.Location = toothLoc;
            
			gepjEntry.addLine(gepjLine);
		}

		/// <summary>
		/// Expands "from:to"; no colon, or a colon at position 0, gives an empty list. A leading or
		/// trailing '+' or '-' on each side is kept as its modifier. A '0' anywhere in the first
		/// side prefixes every number with "0".
		/// </summary>
		private ArrayList convertRangeToList(string range)
		{
			char[] toTrim = {'-', '+'};
			ArrayList results = new ArrayList();
			int colonPos = range.IndexOf(':',0);

			if(colonPos > 0)
			{
				string num1 = range.Substring(0, colonPos);
				string num2 = range.Substring(colonPos+1);
                
				bool side1IsMod = num1[0] == '-' || num1[0] == '+' ? true : false;
				bool side2IsMod = num2[0] == '-' || num2[0] == '+' ? true : false;
                
				char modifier = side1IsMod ? num1[0] : num1[num1.Length-1];
				bool zeroInMatch = num1.IndexOf('0') > -1 ? true : false;
				bool zeroInTo = num2.IndexOf('0') > -1 ? true : false;
				string toothPrefix = zeroInMatch ? "0" : "";

				// Remove modifiers ('+' or '-')
				int matchTeethNo = int.Parse(num1.Trim(toTrim)); // strip modifiers.
				int toTeethNo = int.Parse(num2.Trim(toTrim)); // strip modifiers.
                
				// When both sides use the same form, there is one run between the smaller and
				// larger number. For example, "+3:+1" gives "+1", "+2", "+3", and "1-:2-" gives
				// "1-", "2-".
				if ((side1IsMod && side2IsMod) || (!side1IsMod && !side2IsMod))
				{
					int first = Math.Min(matchTeethNo, toTeethNo);
					int last = Math.Max(matchTeethNo, toTeethNo);

					addToothRange(results, first, last, modifier, side1IsMod, toothPrefix);
				}
				else
				{
					addToothRange(results, 1, matchTeethNo, modifier, side1IsMod, toothPrefix);
					addToothRange(results, 1, toTeethNo, side2IsMod ? num2[0] : num2[num2.Length-1], side2IsMod, toothPrefix);
				}
			}
			return results;
		}

		
		/// <summary>
		/// The range is inclusive and adds nothing if from exceeds to. The modifier goes before the
		/// prefix when isLeftMod and after the number otherwise: prefix "0", 1..2 and '+' on the
		/// left give "+01", "+02".
		/// </summary>
		private void addToothRange(ArrayList list, int from, int to, char modifier, bool isLeftMod, string prefix)
		{
			for (int i=from;i<=to;i++)
			{
				string toothNo;
				toothNo = isLeftMod ? modifier+prefix+i : prefix+i+modifier;
				list.Add(toothNo);
			}
		}
	}
}
