/*
 * Turns a stream of journal tokens into a JournalEntry object model by recursive descent on the
 * ANTLR LLkParser base. journalEntry reads one or more lines, and journalLine picks its branch
 * from the first token: a diagnosis with any number of interventions, a standalone intervention, a
 * medication list or a bare note. The deeper rules build DentalLocation, ToothInfo, MedSpec and
 * MedDosage objects from locations, teeth, dosages and medications. Every rule writes its own name
 * into the static lastMatch when it finishes, so the name of the most recently completed rule is
 * on hand as context when the next rule fails. Most rules rewrap an ANTLR RecognitionException as
 * a JournalRecognitionException that carries that name and the current token. The tracking fields
 * are static, so all instances share them, and journalEntry resets them at the start of each
 * parse.
 */
using System;
using Diagnosis = PrireRel.Journal.Parser.Model.Diagnosis;
using Intervention = PrireRel.Journal.Parser.Model.Intervention;
namespace  PrireRel.Journal.Parser 
{
	using System;
	using TokenBuffer              = antlr.TokenBuffer;
	using TokenStreamException     = antlr.TokenStreamException;
	using TokenStreamIOException   = antlr.TokenStreamIOException;
	using ANTLRException           = antlr.ANTLRException;
	using Parser                   = antlr.LLkParser;
	using TokenStream              = antlr.TokenStream;
	using Token                    = antlr.Token;
	using TokenTypes               = antlr.TokenTypes;
	using AST                      = antlr.collections.AST;
	using RecognitionException     = antlr.RecognitionException;
	using NoViableAltException     = antlr.NoViableAltException;
	using MismatchedTokenException = antlr.MismatchedTokenException;
	using SemanticException        = antlr.SemanticException;
	using ParserSharedInputState   = antlr.ParserSharedInputState;
	using BitSet                   = antlr.collections.impl.BitSet;

// $ANTLR 2.7.6 (2005-12-22): "CariesJournalParser.g" -> "CariesJournalParser.cs"$

	using System.Collections;
	
	using JournalEntry                      = PrireRel.Journal.Parser.Model.JournalEntry;
	using JournalLine           = PrireRel.Journal.Parser.Model.JournalLine;
	using MedMaterial           = PrireRel.Journal.Parser.Model.MedMaterial;
	using MedSpec               = PrireRel.Journal.Parser.Model.MedSpec;
	using MedDosage         = PrireRel.Journal.Parser.Model.MedDosage;
	using DentalLocation        = PrireRel.Journal.Parser.Model.DentalLocation;
	using ToothInfo             = PrireRel.Journal.Parser.Model.ToothInfo;
	using JournalRecognitionException = PrireRel.Journal.Parser.Exceptions.JournalRecognitionException;
	using JournalParserException      = PrireRel.Journal.Parser.Exceptions.JournalParserException;

	public class CariesJournalParser : antlr.LLkParser
	{
		/// <summary>
		/// Token type numbers that the rules compare LA(1) against, each equal to that token's
		/// index in tokenNames_. Types 0, 2 and 16 have no named constant, so the rules test token
		/// 16 with the literal 16 and EOF often with the literal 1.
		/// </summary>
		public const int EOF = 1;
		public const int NULL_TREE_LOOKAHEAD = 3;
		public const int DIAGNOSIS = 4;
		public const int INTERVENTION = 5;
		public const int MEDICATION = 6;
		public const int UNIT = 7;
		public const int SOFTPART = 8;
		public const int REGIO = 9;
		public const int JAW = 10;
		public const int NEWLINE = 11;
		public const int AND = 12;
		public const int ERROR_ID = 13;
		public const int WITH = 14;
		public const int LISTSEP = 15;
		public const int NUM_INT = 17;
		public const int NOTE = 18;
		public const int TOOTHLOCOP = 19;
		public const int LOCATION_MODIFIER = 20;
		public const int DOT = 21;
		public const int COLON = 22;
		public const int WORD = 23;
		public const int ID = 24;
		public const int WS = 25;
		public const int DUMMY_TOKEN = 26;
		public const int SEMICOLON = 27;
		
		private static void showDebug(string txt)
		{			
			System.Console.WriteLine(txt);
		}
		private static void parserDebug(string txt)
		{
			System.Console.WriteLine("PARSER: " + txt);
		}
		
		/// <summary>
		/// Writes only the exception's Message to the console, with no type name or stack trace.
		/// </summary>
		private static void errorReport(Exception ex)
		{
			System.Console.WriteLine("Error (parser): " + ex.Message);
		}
		
		/// <summary>
		/// Builds one ToothInfo whose constructor flag is read from DentalLocationManager at each
		/// call. The locOp text goes to the left modifier when the operator came before the tooth
		/// number and to the right modifier when it came after it.
		/// </summary>
		private ToothInfo createToothInfo (string id, string locOp, bool isLeft)
		{
			ToothInfo info = new ToothInfo(DentalLocationManager.isAllowSpecialSide());
			info.ToothId = id;
			if (isLeft)
			{
				info.setLeftModifier(locOp);
			}
			else
			{
				info.setRightModifier(locOp);
			}
			return info;
		}
		
		/// <summary>
		/// Gives every id collected in tempList the same operator on the same side and adds each
		/// one to retVal in list order, so a single operator written once can apply to a whole list
		/// of teeth.
		/// </summary>
		private void addToothIdList (System.Collections.ArrayList tempList, DentalLocation retVal, string locOp, bool isLeft) 
		{
			ToothInfo info;
			foreach (string tempStr in tempList)
			{
				info = new ToothInfo(DentalLocationManager.isAllowSpecialSide());
				info.ToothId = tempStr;
				
				if (isLeft)
				{
					info.setLeftModifier(locOp);
				}
				else
				{
					info.setRightModifier(locOp);
				}
				retVal.addTooth(info);
			}
		}
		
		/// <summary>
		/// Wraps each collected jaw string in a JawInfo and adds it to retVal in order; it sets no
		/// modifier or side.
		/// </summary>
		private void addJawIdList (System.Collections.ArrayList tempList, DentalLocation retVal)
		{
			PrireRel.Journal.Parser.Model.JawInfo info;
			foreach (string tempStr in tempList)
			{
				info = new PrireRel.Journal.Parser.Model.JawInfo(tempStr); 
				retVal.addJaw (info);
			}
		}
		
		/// <summary>
		/// Adds ToothInfo objects that were already built, each keeping its own modifier and side
		/// list, to retVal in the order they were parsed.
		/// </summary>
		private void addToothInfoList (System.Collections.ArrayList tempList, DentalLocation retVal)
		{
			foreach (ToothInfo info in tempList)
			{
				retVal.addTooth(info);
			}
		}
		
		System.Text.StringBuilder rbuf = new System.Text.StringBuilder();
		
		/// <summary>
		/// Set to false at the start of every journalLine and to true by diagnosisSpec only after
		/// its DIAGNOSIS token has matched, so after a parse it describes the last line that was
		/// read.
		/// </summary>
		public bool lineStartsWithDiagnosis = false;
		
		/// <summary>
		/// Records LT(1) before delegating to base.match, so the tracking fields already hold the
		/// attempted token even when base.match throws on a mismatch. ERROR_ID tokens update
		/// lastEncounteredToken but leave lastMatchedTokenText and lastMatchedToken on the last
		/// real token.
		/// </summary>
		override
public void match(int t)
		{
			Token contents = this.LT(1);
			lastEncounteredToken = contents;
			if (contents.Type != ERROR_ID)
			{
				lastMatchedTokenText = this.LT(1).getText();
				lastMatchedToken = this.LT(1);
			}
			base.match(t);
		}

		/// <summary>
		/// Installs tokenNames_ so that the base parser's error messages can name token types; each
		/// constructor that calls the base must run it.
		/// </summary>
		protected void initialize()
		{
			tokenNames = tokenNames_;
		}
		
		/// <summary>
		/// k is the lookahead depth buffered by the LLkParser base; the rules read LA(1) and LT(1),
		/// and every public constructor passes 1.
		/// </summary>
		protected CariesJournalParser(TokenBuffer tokenBuf, int k) : base(tokenBuf, k)
		{
			initialize();
		}
		
		public CariesJournalParser(TokenBuffer tokenBuf) : this(tokenBuf, 1)
		{
		}
		
		protected CariesJournalParser(TokenStream lexer, int k) : base(lexer, k)
		{
			initialize();
		}
		
		public CariesJournalParser(TokenStream lexer) : this(lexer, 1)
		{
		}
		
		/// <summary>
		/// Continues from an existing shared input state, with a lookahead of 1.
		/// </summary>
		public CariesJournalParser(ParserSharedInputState state) : base(state, 1)
		{
			initialize();
		}
		
	/// <summary>
	/// Parses one or more lines, each ending in NEWLINE or EOF (type 1), and adds every parsed
	/// JournalLine to the entry in order. When no line can start at the first token, it throws
	/// NoViableAltException rather than returning an empty entry.
	/// </summary>
	public JournalEntry  journalEntry() 				
		{
			JournalEntry retVal = new JournalEntry();
			
			JournalLine line = null;
			
			// Resets the static tracking state left by any earlier parse, so that an error on the
			// first line is reported with the context "emptyInput".
			lastMatch = "emptyInput";
			lastMatchedTokenText = "";
			lastMatchedToken = null;
			int _cnt3=0;
			for (;;)
			{
				// tokenSet_0_ holds the token types that may begin a line; the loop stops at the
				// first token outside it once at least one line has been read.
				if ((tokenSet_0_.member(LA(1))))
				{
					line=journalLine();
					// Only NEWLINE or EOF may follow a line; any other token left over after
					// journalLine is a NoViableAltException here.
					switch ( LA(1) )
					{
					case NEWLINE:
					{
						match(NEWLINE);
						break;
					}
					case 1:
					{
						match(1);
						break;
					}
					default:
					{
						throw new NoViableAltException(LT(1), getFilename());
					}
					 }
					retVal.addLine(line);
				}
				else
				{
					// _cnt3 counts the lines parsed so far; the rule requires at least one.
					if (_cnt3 >= 1)
					{
						break;
					}
					else
					{
						throw new NoViableAltException(LT(1), getFilename());
					}
				}
				
				_cnt3++;
			}
			if ( lastMatch != null )
			{
				// When the loop stopped after a NEWLINE and a LOCATION_MODIFIER comes next, that
				// stray modifier is reported as a JournalRecognitionException naming the last rule
				// that completed, instead of being silently left unread.
				if (LA(0) == NEWLINE && LA(1) == LOCATION_MODIFIER)
				{
					throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( new NoViableAltException(LT(1), null), lastMatch, LT(1) );
				}
			}
			lastMatch = "journalEntry";
			return retVal;
		}
		
	/// <summary>
	/// Dispatches on the first token of a line and fills exactly one of Diagnosis, Intervention or
	/// Note on the returned JournalLine; the medication branch parses its list without attaching
	/// it.
	/// </summary>
	public JournalLine  journalLine() 				
		{
			JournalLine retVal = new JournalLine();
			
			Diagnosis diag = null;
			Intervention interv = null;
			System.Collections.ArrayList medSpec = null;
			string note = null;
			DentalLocation loc = null;
			
			lineStartsWithDiagnosis = false;
			
			try 
			{   // for error handling
				switch (LA(1))
				{
				case DIAGNOSIS:
				{
					diag=diagnosisSpec();
					// Zero or more interventions may follow a diagnosis, each attached to it in
					// order and each optionally followed by AND. The loop ends at the first token
					// that is not INTERVENTION.
					for (;;)
					{
						if ((LA(1) == INTERVENTION))
						{
							interv=diagInterventionSpec();
							diag.addIntervention(interv);
							// After an intervention, only AND, another INTERVENTION, NOTE, NEWLINE
							// or EOF may follow; AND is consumed and nothing else is done with it.
							switch ( LA(1) )
							{
							case AND:
							{
								match(AND);
								break;
							}
							case 1:
							case INTERVENTION:
							case NOTE:
							case NEWLINE:
							{
								break;
							}
							default:
							{
								throw new NoViableAltException(LT(1), getFilename());
							}
							 }
						}
						else
						{
							break;
						}
						
					}
					switch ( LA(1) )
					{
					case NOTE:
					{
						note=noteTOKEN();
						break;
					}
					case 1:
					case NEWLINE:
					{
						break;
					}
					default:
					{
						throw new NoViableAltException(LT(1), getFilename());
					}
					 }
					// A missing note becomes an empty string rather than null, so Diagnosis.Note
					// is always set on this path.
					string strX = (note != null && note.Length > 0) ? note : "";
					diag.Note = strX;
					retVal.Diagnosis = diag;
					break;
				}
				case INTERVENTION:
				{
					interv=interventionSpec();
					switch ( LA(1) )
					{
					case NOTE:
					{
						note=noteTOKEN();
						break;
					}
					case 1:
					case NEWLINE:
					{
						break;
					}
					default:
					{
						throw new NoViableAltException(LT(1), getFilename());
					}
					 }
					string strX = (note != null && note.Length > 0) ? note : "";
					interv.Note = strX;
					retVal.Intervention = interv;
					break;
				}
				// A line that starts with a dose (token 16 or NUM_INT) or with a MEDICATION token
				// is read as a medication list.
				case MEDICATION:
				case 16:
				case NUM_INT:
				{
					medSpec=medicationPart();
					break;
				}
				// A line made of nothing but a NOTE stores the raw token text on the line itself.
				case NOTE:
				{
					note=noteTOKEN();
					
					retVal.Note = note; 
					
					break;
				}
				// ERROR_ID, WITH or AND cannot start a line: the token is consumed and an error is
				// thrown whose context is the last completed rule and whose token is the one after
				// it.
				case ERROR_ID:
				{
					match(ERROR_ID);
					throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( new NoViableAltException(LT(1), null), lastMatch, LT(1) );
				}
				case WITH:
				{
					match(WITH);
					throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( new NoViableAltException(LT(1), null), lastMatch, LT(1) );
				}
				case AND:
				{
					match(AND);
					throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( new NoViableAltException(LT(1), null), lastMatch, LT(1) );
				}
				default:
				{
					throw new NoViableAltException(LT(1), getFilename());
				}
				 }
			}
			catch (JournalRecognitionException ex)
			{
				// Errors already wrapped by a deeper rule pass through unchanged, so their context
				// is not replaced by this rule's lastMatch.
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  // Any other ANTLR recognition error is wrapped together with lastMatch and the
			  // current lookahead token, which is the shape callers receive from every rule below
			  // as well.
			  throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( ex, lastMatch , LT(1) );
			}
			lastMatch = "journalLine";
			
			return retVal;
		}
		
	/// <summary>
	/// Reads the DIAGNOSIS token and then an optional location; when no location token follows,
	/// Location stays null.
	/// </summary>
	public Diagnosis  diagnosisSpec() 				
		{
			Model.Diagnosis retVal = null;
			
			DentalLocation loc = null;
			Model.Diagnosis myDiag = null;
			
			try 
			{   // for error handling
				myDiag=diagnosisTOKEN();
				
				// Set only after the DIAGNOSIS token matched, so a failure inside diagnosisTOKEN
				// leaves the flag false.
				lineStartsWithDiagnosis = true;
				
				// A location is parsed only when the next token can start one; INTERVENTION, NOTE,
				// NEWLINE or EOF end the diagnosis without a location.
				switch ( LA(1) )
				{
				case SOFTPART:
				case JAW:
				case 16:
				case NUM_INT:
				case TOOTHLOCOP:
				case LOCATION_MODIFIER:
				{
					loc=location();
					break;
				}
				case 1:
				case INTERVENTION:
				case NOTE:
				case NEWLINE:
				{
					break;
				}
				default:
				{
					throw new NoViableAltException(LT(1), getFilename());
				}
				 }
				retVal = myDiag;
				retVal.Location = loc;

			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( ex, lastMatch , LT(1) );
			}
			
			lastMatch = "diagnosisSpec";
			return retVal;
		}
		
	/// <summary>
	/// Parses an intervention inside a diagnosis line: the INTERVENTION token, an optional
	/// location, then an optional WITH medication list. It differs from interventionSpec in that
	/// AND and a further INTERVENTION may follow, so several interventions can be chained after one
	/// diagnosis.
	/// </summary>
	public Intervention  diagInterventionSpec() 				
		{
			Intervention retVal = null;
			
			Intervention diagInterv = null;
			DentalLocation loc = null;
			System.Collections.ArrayList medSpec = null;
			
			try 
			{   // for error handling
				diagInterv=diagInterventionTOKEN();
				switch ( LA(1) )
				{
				case SOFTPART:
				case JAW:
				case 16:
				case NUM_INT:
				case TOOTHLOCOP:
				case LOCATION_MODIFIER:
				{
					loc=location();
					break;
				}
				case WITH:
				case 1:
				case INTERVENTION:
				case NOTE:
				case AND:
				case NEWLINE:
				{
					break;
				}
				default:
				{
					throw new NoViableAltException(LT(1), getFilename());
				}
				 }
				// WITH starts the medication list; without it MedSpec stays null.
				switch ( LA(1) )
				{
				case WITH:
				{
					medSpec=diagMedicationSpec();
					break;
				}
				case 1:
				case INTERVENTION:
				case NOTE:
				case AND:
				case NEWLINE:
				{
					break;
				}
				default:
				{
					throw new NoViableAltException(LT(1), getFilename());
				}
				 }
				retVal = diagInterv;
				retVal.Location = loc;
				retVal.MedSpec = medSpec; 


			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( ex, lastMatch , LT(1) );
			}
			lastMatch = "diagInterventionSpec";
			
			return retVal;
		}
		
	/// <summary>
	/// Returns the NOTE token's raw text without trimming. A mismatch is reported under the name
	/// "noteTOKEN" and not under lastMatch.
	/// </summary>
	public string  noteTOKEN() 				
		{
			string retVal = "";
			
			Token  note = null;
			
			try 
			{   // for error handling
				note = LT(1);
				match(NOTE);
				
				retVal = note.getText();
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  // Token-level rules wrap errors with their own rule name and no token, unlike the
			  // structural rules, which pass lastMatch and LT(1).
			  throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( ex, "noteTOKEN" );
			}
			lastMatch = "noteTOKEN";
			return retVal;
		}
		
	/// <summary>
	/// Parses a standalone intervention line: the INTERVENTION token, an optional location, then an
	/// optional WITH medication list. Neither AND nor a second INTERVENTION is accepted afterwards,
	/// so a line holds one intervention.
	/// </summary>
	public Intervention  interventionSpec() 				
		{
			Intervention retVal = null;
			
			Intervention interv = null;
			DentalLocation loc = null;
			System.Collections.ArrayList medSpec = null;
			
			try 
			{   // for error handling
				interv=interventionTOKEN();
				switch ( LA(1) )
				{
				case SOFTPART:
				case JAW:
				case 16:
				case NUM_INT:
				case TOOTHLOCOP:
				case LOCATION_MODIFIER:
				{
					loc=location();
					break;
				}
				case WITH:
				case NOTE:
				case 1:
				case NEWLINE:
				{
					break;
				}
				default:
				{
					throw new NoViableAltException(LT(1), getFilename());
				}
				 }
				switch ( LA(1) )
				{
				case WITH:
				{
					medSpec=medicationSpec();
					break;
				}
				case NOTE:
				case 1:
				case NEWLINE:
				{
					break;
				}
				default:
				{
					throw new NoViableAltException(LT(1), getFilename());
				}
				 }
				retVal = interv;
				retVal.Location = loc;
				retVal.MedSpec = medSpec;
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( ex, lastMatch , LT(1) );
			}
			lastMatch = "interventionSpec";
			
			return retVal;
		}
		
	/// <summary>
	/// Reads one or more medications, each optionally preceded by a dose, and returns them as an
	/// ArrayList of MedSpec. For example, the tokens NUM_INT UNIT MEDICATION LISTSEP MEDICATION
	/// produce two entries: the first has a MedDosage and the second has Dosage null.
	/// </summary>
	public System.Collections.ArrayList  medicationPart() 				
		{
			System.Collections.ArrayList retVal = new System.Collections.ArrayList();
			
			MedMaterial mat = null;
			MedSpec tempSpec;
			MedDosage dosis = null;
			
			try 
			{   // for error handling
				int _cnt23=0;
				for (;;)
				{
					if ((LA(1) == MEDICATION || LA(1) == 16 || LA(1) == NUM_INT))
					{
						// A leading number (token 16 or NUM_INT) means a dose comes before the
						// medication; a MEDICATION token means the dose is left out.
						switch ( LA(1) )
						{
						case 16:
						case NUM_INT:
						{
							dosis=this.dosis();
							
							break;
						}
						case MEDICATION:
						{
							break;
						}
						default:
						{
							throw new NoViableAltException(LT(1), getFilename());
						}
						 }
						mat=medicationTOKEN();
						
						tempSpec = new PrireRel.Journal.Parser.Model.MedSpec();
						tempSpec.Dosage = dosis;
						tempSpec.MedMat = mat;
						
						retVal.Add (tempSpec);
						// Clears the dose after each entry so it cannot carry over to a following
						// medication that has no dose of its own.
						dosis = null;
						
						// LISTSEP between medications is optional; a dose or a MEDICATION token
						// directly after an entry also starts the next one.
						switch ( LA(1) )
						{
						case LISTSEP:
						{
							match(LISTSEP);
							break;
						}
						case 1:
						case MEDICATION:
						case NOTE:
						case 16:
						case NUM_INT:
						case NEWLINE:
						{
							break;
						}
						default:
						{
							throw new NoViableAltException(LT(1), getFilename());
						}
						 }
					}
					else
					{
						if (_cnt23 >= 1)
						{
							break;
						}
						else
						{
							throw new NoViableAltException(LT(1), getFilename());
						}
					}
					
					_cnt23++;
				}
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( ex, lastMatch , LT(1) );
			}
			
			lastMatch = "medicationPart";
			return retVal;
		}
		
	/// <summary>
	/// Reads a DIAGNOSIS token, stores its trimmed text as Id and looks up GEPJCode for that Id
	/// through KeywordManager.
	/// </summary>
	public Diagnosis  diagnosisTOKEN() 				
		{
			Model.Diagnosis retVal = new Model.Diagnosis();
			
			Token  diag = null;
			
			try 
			{   // for error handling
				diag = LT(1);
				match(DIAGNOSIS);
				
				retVal.Id = diag.getText().Trim(); 
                
                retVal.GEPJCode = KeywordManager.getDiagnosisCode( retVal.Id );
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new JournalRecognitionException ( ex, "diagnosisTOKEN" );
			}
			lastMatch = "diagnosisTOKEN";
			return retVal;
		}
		
	/// <summary>
	/// Parses either a SOFTPART with an optional REGIO and an optional tooth location, or a tooth
	/// location alone. Any other token is a NoViableAltException that the catch turns into a
	/// JournalRecognitionException.
	/// </summary>
	public DentalLocation  location() 				
		{
			DentalLocation retVal = null;
			
			string softPart = null;
			string region = null;
			
			try 
			{   // for error handling
				switch ( LA(1) )
				{
				case SOFTPART:
				{
					softPart=softpart();
					// The REGIO text is read into region but is not stored on the returned
					// location.
					switch ( LA(1) )
					{
					case REGIO:
					{
						region=regioTOKEN();
						break;
					}
					case 1:
					case TOOTHLOCOP:
					case JAW:
					case INTERVENTION:
					case NOTE:
					case AND:
					case WITH:
					case LOCATION_MODIFIER:
					case NEWLINE:
					case 16:
					case NUM_INT:
					{
						break;
					}
					default:
					{
						throw new NoViableAltException(LT(1), getFilename());
					}
					 }
					switch ( LA(1) )
					{
					case JAW:
					case TOOTHLOCOP:
					case LOCATION_MODIFIER:
					case 16:
					case NUM_INT:
					{
						retVal=toothlocation();
						break;
					}
					case 1:
					case INTERVENTION:
					case NOTE:
					case AND:
					case WITH:
					case NEWLINE:
					{
						break;
					}
					default:
					{
						throw new NoViableAltException(LT(1), getFilename());
					}
					 }
					// A soft part with no teeth still needs an object to carry it, so an empty
					// DentalLocation is created here.
					if (retVal == null)
					{
						retVal = new DentalLocation();
					}
					// SoftPart must be assigned before validateSoftPart runs, since the check is
					// made on the location that already holds it.
					retVal.SoftPart = softPart;
					retVal.validateSoftPart();
					break;
				}
				case JAW:
				case TOOTHLOCOP:
				case LOCATION_MODIFIER:
				case 16:
				case NUM_INT:
				{
					retVal=toothlocation();
					break;
				}
				default:
				{
					throw new NoViableAltException(LT(1), getFilename());
				}
				 }
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( ex, lastMatch , LT(1) );
			}
			lastMatch = "location";
			return retVal;
		}
		
	/// <summary>
	/// Same as interventionTOKEN but reported under its own name: it matches INTERVENTION, trims
	/// the text into Id and looks up GEPJCode.
	/// </summary>
	public Intervention  diagInterventionTOKEN() 				
		{
			Model.Intervention retVal = new Model.Intervention();
			
			Token  diagInterv = null;
			
			try 
			{   // for error handling
				diagInterv = LT(1);
				match(INTERVENTION);
				
				retVal.Id = diagInterv.getText().Trim();

                retVal.GEPJCode = KeywordManager.getInterventionCode( retVal.Id );
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new JournalRecognitionException ( ex, "diagInterventionTOKEN" );
			}
			lastMatch = "diagInterventionTOKEN";
			return retVal;
		}
		
	/// <summary>
	/// Consumes WITH, discards its text, and returns the list from diagMedicationPart unchanged.
	/// </summary>
	public System.Collections.ArrayList  diagMedicationSpec() 				
		{
			System.Collections.ArrayList retVal = null;
			
			System.Collections.ArrayList medPart = null;
			
			try 
			{   // for error handling
				
				string withStr = withTOKEN();
				medPart=diagMedicationPart();
				
				retVal = medPart;
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( ex, lastMatch, LT(1) );
			}
			lastMatch = "diagMedicationSpec";
			return retVal;
		}
		
	/// <summary>
	/// Matches an INTERVENTION token, stores its trimmed text as Id and looks up the intervention
	/// code.
	/// </summary>
	public Intervention  interventionTOKEN() 				
		{
			Model.Intervention retVal = new Model.Intervention();
			
			Token  interv = null;
			
			try 
			{   // for error handling
				interv = LT(1);
				match(INTERVENTION);
				
				retVal.Id = interv.getText().Trim();
                
                retVal.GEPJCode = KeywordManager.getInterventionCode( retVal.Id );
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new JournalRecognitionException ( ex, "interventionTOKEN" );
			}
			lastMatch = "interventionTOKEN";
			return retVal;
		}
		
	/// <summary>
	/// Consumes WITH, discards its text, and returns the list from medicationPart.
	/// </summary>
	public System.Collections.ArrayList  medicationSpec() 				
		{
			System.Collections.ArrayList retVal = null;
			
			System.Collections.ArrayList medPart = null;
			
			try 
			{   // for error handling
				
				string withStr = withTOKEN();
				medPart=medicationPart();
				
				retVal = medPart;

			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( ex, lastMatch, LT(1) );
			}
			lastMatch = "medicationSpec";
			return retVal;
		}
		
	/// <summary>
	/// Returns the WITH token text; callers only need the token consumed.
	/// </summary>
	public string  withTOKEN() 				
		{
			string retVal = "";
			
			Token  with = null;
			
			try 
			{   // for error handling
				with = LT(1);
				match(WITH);
				retVal = with.getText();
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new JournalRecognitionException ( ex, "withTOKEN" );
			}
			lastMatch = "withTOKEN";
			return retVal;
		}
		
	/// <summary>
	/// Same loop as medicationPart, except that the follow set also allows INTERVENTION and AND, so
	/// a medication list inside a diagnosis can be followed by the next intervention.
	/// </summary>
	public System.Collections.ArrayList  diagMedicationPart() 				
		{
			System.Collections.ArrayList retVal = new System.Collections.ArrayList();
			
			MedMaterial mat = null;
			MedSpec tempSpec;
			MedDosage dosis = null;
			
			try 
			{   // for error handling
				int _cnt34=0;
				for (;;)
				{
					if ((LA(1) == MEDICATION || LA(1) == 16 || LA(1) == NUM_INT))
					{
						switch ( LA(1) )
						{
						case 16:
						case NUM_INT:
						{
							dosis=this.dosis();
							
							break;
						}
						case MEDICATION:
						{
							break;
						}
						default:
						{
							throw new NoViableAltException(LT(1), getFilename());
						}
						 }
						mat=diagMedicationTOKEN();
						
						tempSpec = new PrireRel.Journal.Parser.Model.MedSpec();
						tempSpec.Dosage = dosis;
						tempSpec.MedMat = mat;
						
						retVal.Add (tempSpec);
						dosis = null;
						
						switch ( LA(1) )
						{
						case LISTSEP:
						{
							match(LISTSEP);
							break;
						}
						case 1:
						case MEDICATION:
						case INTERVENTION:
						case AND:
						case NOTE:
						case 16:
						case NUM_INT:
						case NEWLINE:
						{
							break;
						}
						default:
						{
							throw new NoViableAltException(LT(1), getFilename());
						}
						 }
					}
					else
					{
						if (_cnt34 >= 1)
						{
							break;
						}
						else
						{
							throw new NoViableAltException(LT(1), getFilename());
						}
					}
					
					_cnt34++;
				}
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( ex, lastMatch , LT(1) );
			}
			
			lastMatch = "diagMedicationPart";
			return retVal;
		}
		
	/// <summary>
	/// Reads a quantity and the UNIT token that must follow it. Amount keeps the quantity string,
	/// Unit the untrimmed unit text, and GEPJCode the code looked up for that text.
	/// </summary>
	public MedDosage  dosis() 				
		{
			MedDosage retVal = new MedDosage();
			
			string quantity;
			Token  unit = null;
			
			try 
			{   // for error handling
				quantity=dosisQuantity();
				unit = LT(1);
				match(UNIT);
				
				retVal.Amount = quantity;
				retVal.Unit = unit.getText();
				
				retVal.GEPJCode = KeywordManager.getMedicationUnitCode (unit.getText());
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( ex, lastMatch , LT(1) );
			}
			lastMatch = "dosis";
			return retVal;
		}
		
	/// <summary>
	/// Matches a MEDICATION token within a diagnosis line, trims its text into Id and looks up the
	/// medication code.
	/// </summary>
	public MedMaterial  diagMedicationTOKEN() 				
		{
			MedMaterial retVal = new MedMaterial();
			
			Token  med = null;
			
			try 
			{   // for error handling
				med = LT(1);
				match(MEDICATION);
				
				retVal.Id = med.getText().Trim();
                
                retVal.GEPJCode = KeywordManager.getMedicationCode( retVal.Id );
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new JournalRecognitionException ( ex, "diagMedicationTOKEN" );
			}
			lastMatch = "diagMedicationTOKEN";
			return retVal;
		}
		
	/// <summary>
	/// Matches a MEDICATION token on an intervention or medication line, trims its text into Id and
	/// looks up the medication code.
	/// </summary>
	public MedMaterial  medicationTOKEN() 				
		{
			MedMaterial retVal = new MedMaterial();
			
			Token  med = null;
			
			try 
			{   // for error handling
				med = LT(1);
				match(MEDICATION);
				
				retVal.Id = med.getText().Trim();
                
                retVal.GEPJCode = KeywordManager.getMedicationCode( retVal.Id );
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new JournalRecognitionException ( ex, "medicationTOKEN" );
			}
			lastMatch = "medicationTOKEN";
			return retVal;
		}
		
	/// <summary>
	/// Returns a quantity either as one number or as two parts joined by a literal comma, whatever
	/// the separator's text. For example, NUM_INT "2" LISTSEP NUM_INT "5" followed by UNIT returns
	/// "2,5". It does not consume the UNIT itself; dosis does that.
	/// </summary>
	public string  dosisQuantity() 				
		{
			string retVal = "";
			
			Token  intA = null;
			Token  tempNum = null;
			Token  intB = null;
			
			string listSepStr = "";
			string tempStr = "";
			string otherStr = "";
			
			try 
			{   // for error handling
				switch ( LA(1) )
				{
				case NUM_INT:
				{
					intA = LT(1);
					match(NUM_INT);
					tempStr = intA.getText();
					break;
				}
				case 16:
				{
					tempNum = LT(1);
					match(16);
					tempStr = tempNum.getText();
					break;
				}
				default:
				{
					throw new NoViableAltException(LT(1), getFilename());
				}
				 }
				// Set before the second part is read, so an error in the fractional part is
				// reported with this rule as context.
				lastMatch = "dosisQuantity";
				switch ( LA(1) )
				{
				// A UNIT directly after the first number means a whole quantity.
				case UNIT:
				{
					retVal = tempStr;
					break;
				}
				case LISTSEP:
				{
					listSepStr=listSepTOKEN();
					{ // ( ... )+
					int _cnt38=0;
					for (;;)
					{
						// A token 16 replaces what has been gathered into otherStr so far.
						if (LA(1) == 16)
						{
							intB = LT(1);
							match(16);
							otherStr = intB.getText();
						}
						else if (LA(1) == NUM_INT)
						{
							// Each NUM_INT is appended, so consecutive number tokens after the
							// separator are joined into one string.
							tempNum = LT(1);
							match(NUM_INT);
							otherStr += tempNum.getText();
						}
						else
						{
							if (_cnt38 >= 1)
							{
								break;
							}
							else
							{
								throw new NoViableAltException(LT(1), getFilename());
							}
						}
						
						_cnt38++;
					}
					} // ( ... )+
					retVal = tempStr + "," + otherStr;
					break;
				}
				default:
				{
					throw new NoViableAltException(LT(1), getFilename());
				}
				 }
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( ex, lastMatch , LT(1) );
			}
			lastMatch = "dosisQuantity";
			return retVal;
		}
		
	/// <summary>
	/// Delegates to softpartTOKEN and returns its text unchanged; only lastMatch differs.
	/// </summary>
	public string  softpart() 				
		{
			string retVal = "";
			string tempStr = "";
			
			try 
			{    // for error handling
				tempStr=softpartTOKEN();
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( ex, lastMatch , LT(1) );
			}
			
			retVal = tempStr;
			
			lastMatch = "softpart";
			return retVal;
		}
		
	/// <summary>
	/// Returns the raw SOFTPART token text, without trimming.
	/// </summary>
	public string  softpartTOKEN() 				
		{
			string retVal = "";
			
			Token  soft = null;
			
			try 
			{   // for error handling
				soft = LT(1);
				match(SOFTPART);
				
				retVal = soft.getText();
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new JournalRecognitionException ( ex, "softpartTOKEN" );
			}
			lastMatch = "softpartTOKEN";
			return retVal;
		}
		
	/// <summary>
	/// Returns the raw REGIO token text.
	/// </summary>
	public string  regioTOKEN() 				
		{
			string retVal = "";
			
			Token  reg = null;
			
			try 
			{   // for error handling
				reg = LT(1);
				match(REGIO);
				
				retVal = reg.getText();
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new JournalRecognitionException ( ex, "regioTOKEN" );
			}
			lastMatch = "regioTOKEN";
			return retVal;
		}
		
	/// <summary>
	/// Builds a DentalLocation from one of three forms: a list of teeth, ranges of teeth written
	/// with COLON, or a list of jaws. A tooth operator before a number is stored as a left modifier
	/// and one after it as a right modifier. An operator written once for a whole list is applied
	/// to every id in it, and a leading LOCATION_MODIFIER becomes a prefix of the following id.
	/// </summary>
	public DentalLocation  toothlocation() 				
		{
			DentalLocation retVal = new DentalLocation();
			
			string listSep;
			string sideList = "";
			string listSepA = "";
			string sideListA = "";
			
			string locOp;
			string jawLoc;
			string rootStr = "";
			
			string id;
			string nextIdA;
			string nextIdB;
			
			System.Collections.ArrayList toothIdList = new System.Collections.ArrayList();
			System.Collections.ArrayList toothInfoList = new System.Collections.ArrayList();
			
			ToothInfo nextToothInfo;
			ToothInfo nextToothInfoA;
			ToothInfo nextToothInfoB;
			
			try 
			{   // for error handling
				// An optional leading LOCATION_MODIFIER is kept in rootStr and is later put in
				// front of the first tooth or jaw id.
				switch ( LA(1) )
				{
				case LOCATION_MODIFIER:
				{
					rootStr=rootId();
					break;
				}
				case 16:
				case NUM_INT:
				case TOOTHLOCOP:
				case JAW:
				{
					break;
				}
				default:
				{
					throw new NoViableAltException(LT(1), getFilename());
				}
				 }
				switch ( LA(1) )
				{
				// Branch where the operator comes first, so the first tooth gets a left modifier.
				case TOOTHLOCOP:
				{
					locOp=toothLocOpTOKEN();
					nextIdA=toothId();
					
					// The first tooth takes the prefix, and rootStr is cleared right away so that
					// the prefix does not reach later ids.
					nextToothInfo = createToothInfo(rootStr + nextIdA, locOp, true);
					rootStr = "";
					toothInfoList.Add (nextToothInfo);
					// The bare id is also queued in case the list that follows turns out to share
					// this one operator.
					toothIdList.Add (nextIdA);
					
					switch ( LA(1) )
					{
					case 1:
					case INTERVENTION:
					case NOTE:
					case AND:
					case WITH:
					case NEWLINE:
					{
						// A single operator-first tooth with nothing after it is added on its own.
						retVal.addTooth(nextToothInfo);
						break;
					}
					case LISTSEP:
					{
						listSepA=listSepTOKEN();
						switch ( LA(1) )
						{
						case LOCATION_MODIFIER:
						{
							rootStr=rootId();
							break;
						}
						case 16:
						case NUM_INT:
						case TOOTHLOCOP:
						{
							break;
						}
						default:
						{
							throw new NoViableAltException(LT(1), getFilename());
						}
						 }
						// After the separator, a plain number means the list shares the first
						// operator, unless an operator follows that number; an operator means each
						// tooth carries its own.
						switch ( LA(1) )
						{
						case 16:
						case NUM_INT:
						{
							nextIdB=toothId();
							toothIdList.Add (rootStr + nextIdB);
							rootStr = "";
							switch ( LA(1) )
							{
							case LISTSEP:
							case 1:
							case INTERVENTION:
							case NOTE:
							case AND:
							case WITH:
							case NEWLINE:
							{
								// Further ids are read for as long as LISTSEP follows; these ids
								// take no prefix. For example, TOOTHLOCOP op, 11, LISTSEP, 12,
								// LISTSEP, 13 queues "11", "12" and "13".
								for (;;)
								{
									if ((LA(1) == LISTSEP))
									{
										listSep=listSepTOKEN();
										nextIdB=toothId();
										toothIdList.Add (nextIdB);
									}
									else
									{
										break;
									}
									
								}
								// Every queued id gets the first operator as a left modifier, and
								// the ToothInfo built earlier for the first tooth is not added
								// separately.
								addToothIdList (toothIdList, retVal, locOp, true);
								break;
							}
							// An operator after the second number gives that tooth its own right
							// modifier, so the list switches to per-tooth ToothInfo objects, and
							// the first tooth's info is already in toothInfoList.
							case TOOTHLOCOP:
							{
								locOp=toothLocOpTOKEN();
								nextToothInfoB = createToothInfo (nextIdB, locOp, false);
								toothInfoList.Add (nextToothInfoB);
								
								switch ( LA(1) )
								{
								case DOT:
								{
									sideList=this.sideList();
									nextToothInfoB.setSideList(sideList);
									break;
								}
								case LISTSEP:
								case 1:
								case INTERVENTION:
								case NOTE:
								case AND:
								case WITH:
								case NEWLINE:
								{
									break;
								}
								default:
								{
									throw new NoViableAltException(LT(1), getFilename());
								}
								 }
								// Each further LISTSEP entry is a full tooth with its own
								// operator, which may be followed by a DOT side list.
								for (;;)
								{
									if ((LA(1) == LISTSEP))
									{
										listSep=listSepTOKEN();
										nextToothInfoB=tooth();
										toothInfoList.Add (nextToothInfoB);
										switch ( LA(1) )
										{
										case DOT:
										{
											sideList=this.sideList();
											nextToothInfoB.setSideList(sideList);
											break;
										}
										case LISTSEP:
										case 1:
										case INTERVENTION:
										case NOTE:
										case AND:
										case WITH:
										case NEWLINE:
										{
											break;
										}
										default:
										{
											throw new NoViableAltException(LT(1), getFilename());
										}
										 }
									}
									else
									{
										break;
									}
									
								}
								addToothInfoList (toothInfoList, retVal);
								break;
							}
							default:
							{
								throw new NoViableAltException(LT(1), getFilename());
							}
							 }
							break;
						}
						// The second entry is itself operator-first, so it gets a left modifier,
						// and the rest of the list is again parsed as separate teeth.
						case TOOTHLOCOP:
						{
							locOp=toothLocOpTOKEN();
							nextIdA=toothId();
							nextToothInfoB = createToothInfo (nextIdA, locOp, true);
							toothInfoList.Add (nextToothInfoB);
							switch ( LA(1) )
							{
							case DOT:
							{
								sideList=this.sideList();
								nextToothInfoB.setSideList(sideList);
								break;
							}
							case LISTSEP:
							case 1:
							case INTERVENTION:
							case NOTE:
							case AND:
							case WITH:
							case NEWLINE:
							{
								break;
							}
							default:
							{
								throw new NoViableAltException(LT(1), getFilename());
							}
							 }
							for (;;)
							{
								if ((LA(1) == LISTSEP))
								{
									listSep=listSepTOKEN();
									nextToothInfoB=tooth();
									toothInfoList.Add (nextToothInfoB);
									switch ( LA(1) )
									{
									case DOT:
									{
										sideList=this.sideList();
										nextToothInfoB.setSideList(sideList);
										break;
									}
									case LISTSEP:
									case 1:
									case INTERVENTION:
									case NOTE:
									case AND:
									case WITH:
									case NEWLINE:
									{
										break;
									}
									default:
									{
										throw new NoViableAltException(LT(1), getFilename());
									}
									 }
								}
								else
								{
									break;
								}
								
							}
							addToothInfoList (toothInfoList, retVal);
							break;
						}
						default:
						{
							throw new NoViableAltException(LT(1), getFilename());
						}
						 }
						break;
					}
					// A DOT or COLON straight after the first operator-first tooth starts a side
					// list or a range.
					case DOT:
					case COLON:
					{
						switch ( LA(1) )
						{
						case DOT:
						{
							// The side list belongs to the first tooth; the teeth that follow it
							// are added together with it from toothInfoList.
							sideList=this.sideList();
							nextToothInfo.setSideList(sideList);
							for (;;)
							{
								if ((LA(1) == LISTSEP))
								{
									listSep=listSepTOKEN();
									nextToothInfoB=tooth();
									toothInfoList.Add (nextToothInfoB);
									switch ( LA(1) )
									{
									case DOT:
									{
										sideList=this.sideList();
										nextToothInfoB.setSideList(sideList);
										break;
									}
									case LISTSEP:
									case 1:
									case INTERVENTION:
									case NOTE:
									case AND:
									case WITH:
									case NEWLINE:
									{
										break;
									}
									default:
									{
										throw new NoViableAltException(LT(1), getFilename());
									}
									 }
								}
								else
								{
									break;
								}
								
							}
							addToothInfoList (toothInfoList, retVal);
							break;
						}
						// A range runs from the tooth already parsed to the tooth after the colon;
						// more ranges may follow, each written as tooth COLON tooth after a
						// LISTSEP.
						case COLON:
						{
							nextIdB=colonTOKEN();
							nextToothInfoB=tooth();
							
							// In the range form the end teeth are passed only to addRange and are
							// never added as single teeth.
							retVal.addRange(nextToothInfo, nextToothInfoB);
							
							for (;;)
							{
								if ((LA(1) == LISTSEP))
								{
									listSepA=listSepTOKEN();
									nextToothInfoA=tooth();
									nextIdB=colonTOKEN();
									nextToothInfo=tooth();

									retVal.addRange(nextToothInfoA, nextToothInfo);
								}
								else
								{
									break;
								}
								
							}
							break;
						}
						default:
						{
							throw new NoViableAltException(LT(1), getFilename());
						}
						 }
						break;
					}
					default:
					{
						throw new NoViableAltException(LT(1), getFilename());
					}
					 }
					break;
				}
				// Branch where a number comes first; the operator that follows it, if any, becomes
				// a right modifier.
				case 16:
				case NUM_INT:
				{
					nextIdA=toothId();
					toothIdList.Add (rootStr + nextIdA);
					switch ( LA(1) )
					{
					// A list of numbers must end with one operator, which is applied to all of
					// them as a right modifier. For example, 11, LISTSEP, 12, LISTSEP, 13,
					// TOOTHLOCOP op gives three teeth, each with right modifier op.
					case LISTSEP:
					{
						rootStr = "";
						for (;;)
						{
							if ((LA(1) == LISTSEP))
							{
								listSep=listSepTOKEN();
								// Here each entry after a separator may carry its own
								// LOCATION_MODIFIER prefix, which is cleared after that single id.
								switch ( LA(1) )
								{
								case 16:
								case NUM_INT:
								{
									break;
								}
								case LOCATION_MODIFIER:
								{
									rootStr=rootId();
									break;
								}
								default:
								{
									throw new NoViableAltException(LT(1), getFilename());
								}
								 }
								nextIdB=toothId();
								toothIdList.Add (rootStr + nextIdB);
								rootStr = "";
							}
							else
							{
								break;
							}
							
						}
						// When the loop ends, an operator is required; any other token makes match
						// throw, and the error is wrapped in the catch below.
						locOp=toothLocOpTOKEN();
						
						addToothIdList (toothIdList, retVal, locOp, false);
						
						break;
					}
					case TOOTHLOCOP:
					{
						locOp=toothLocOpTOKEN();
						// A single number followed by its operator becomes a ToothInfo with a
						// right modifier, carrying the pending prefix.
						nextToothInfoA = createToothInfo (rootStr + nextIdA, locOp, false);
						rootStr = "";
						toothInfoList.Add (nextToothInfoA);
						// After that tooth comes either a list of teeth (optionally starting with
						// its DOT side list) or a COLON range.
						switch ( LA(1) )
						{
						case 1:
						case INTERVENTION:
						case NOTE:
						case AND:
						case WITH:
						case LISTSEP:
						case NEWLINE:
						case DOT:
						{
							switch ( LA(1) )
							{
							case DOT:
							{
								sideList=this.sideList();
								nextToothInfoA.setSideList(sideList);
								break;
							}
							case 1:
							case INTERVENTION:
							case NOTE:
							case AND:
							case WITH:
							case LISTSEP:
							case NEWLINE:
							{
								break;
							}
							default:
							{
								throw new NoViableAltException(LT(1), getFilename());
							}
							 }
							for (;;)
							{
								if ((LA(1) == LISTSEP))
								{
									listSep=listSepTOKEN();
									nextToothInfoB=tooth();
									toothInfoList.Add (nextToothInfoB);
									switch ( LA(1) )
									{
									case DOT:
									{
										sideList=this.sideList();
										nextToothInfoB.setSideList(sideList);
										break;
									}
									case LISTSEP:
									case 1:
									case INTERVENTION:
									case NOTE:
									case AND:
									case WITH:
									case NEWLINE:
									{
										break;
									}
									default:
									{
										throw new NoViableAltException(LT(1), getFilename());
									}
									 }
								}
								else
								{
									break;
								}
								
							}
							addToothInfoList (toothInfoList, retVal);
							break;
						}
						case COLON:
						{
							nextIdB=colonTOKEN();
							nextToothInfoB=tooth();
							
							retVal.addRange(nextToothInfoA, nextToothInfoB);
							
							for (;;)
							{
								if ((LA(1) == LISTSEP))
								{
									listSepA=listSepTOKEN();
									nextToothInfoA=tooth();
									nextIdB=colonTOKEN();
									nextToothInfoB=tooth();
									retVal.addRange(nextToothInfoA, nextToothInfoB);
								}
								else
								{
									break;
								}
								
							}
							break;
						}
						default:
						{
							throw new NoViableAltException(LT(1), getFilename());
						}
						 }
						break;
					}
					default:
					{
						throw new NoViableAltException(LT(1), getFilename());
					}
					 }
					break;
				}
				// Jaw locations are a LISTSEP-separated list. Only the first entry can carry the
				// rootStr prefix, because rootStr is cleared after the first entry is added.
				case JAW:
				{
					// Each JAW token's text is queued, and the list is turned into JawInfo entries
					// once it ends.
					jawLoc=jawLocationTOKEN();
					toothIdList.Add (rootStr + jawLoc);
					rootStr = "";
					for (;;)
					{
						if ((LA(1) == LISTSEP))
						{
							listSep=listSepTOKEN();
							jawLoc=jawLocationTOKEN();
							toothIdList.Add (rootStr + jawLoc);
							rootStr = "";
						}
						else
						{
							break;
						}
						
					}
					
					addJawIdList (toothIdList, retVal);
					break;
				}
				default:
				{
					throw new NoViableAltException(LT(1), getFilename());
				}
				 }
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( ex, lastMatch , LT(1) );
			}
			lastMatch = "toothlocation";
			return retVal;
		}
		
	/// <summary>
	/// Returns the LOCATION_MODIFIER text that the tooth and location rules use as an id prefix.
	/// </summary>
	public string  rootId() 				
		{
			string retVal = "";
			
			string locMod = "";
			
			try 
			{   // for error handling
				locMod=locationModifierTOKEN();
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( ex, lastMatch , LT(1) );
			}
			
			retVal = locMod;
			
			lastMatch = "rootId";
			return retVal;
		}
		
	/// <summary>
	/// Returns the raw TOOTHLOCOP text, which the callers store as a left or right modifier.
	/// </summary>
	public string  toothLocOpTOKEN() 				
		{
			string retVal = "";
			
			Token  locOp = null;
			
			try 
			{   // for error handling
				locOp = LT(1);
				match(TOOTHLOCOP);
				retVal = locOp.getText();
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new JournalRecognitionException ( ex, "toothLocOpTOKEN" );
			}
			lastMatch = "toothLocOpTOKEN";
			return retVal;
		}
		
	/// <summary>
	/// Reads a tooth number, optionally preceded by token 16. When that token is present, "0" is
	/// put in front of the NUM_INT text, so token 16 followed by "5" gives "05".
	/// </summary>
	public string  toothId() 				
		{
			string retVal = "";
			
			Token  tempID = null;
			string lead = "";
			
			try 
			{   // for error handling
				// Case 17 is NUM_INT: with no token 16 the number is read directly and no lead is
				// added.
				switch ( LA(1) )
				{
				case 16:
				{
					match(16);
					lead = "0";
					break;
				}
				case 17:
				{
					break;
				}
				default:
				{
					throw new NoViableAltException(LT(1), getFilename());
				}
				 }
				tempID = LT(1);
				match(NUM_INT);
				
				retVal = lead + tempID.getText();
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( ex, lastMatch , LT(1) );
			}
			lastMatch = "toothId";
			return retVal;
		}
		
	/// <summary>
	/// Returns the raw LISTSEP text; callers use it only to consume the separator.
	/// </summary>
	public string  listSepTOKEN() 				
		{
			string retVal = "";
			
			Token  sep = null;
			
			try 
			{   // for error handling
				sep = LT(1);
				match(LISTSEP);
				retVal = sep.getText();
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new JournalRecognitionException ( ex, "listSepTOKEN" );
			}
			lastMatch = "listSepTOKEN";
			return retVal;
		}
		
	/// <summary>
	/// Reads a DOT followed by one or more numbers, each optionally followed by a
	/// LOCATION_MODIFIER, and joins them all with no separator. For example, DOT, NUM_INT "1",
	/// LOCATION_MODIFIER "a", NUM_INT "3" gives "1a3"; the dot's text is dropped.
	/// </summary>
	public string  sideList() 				
		{
			string retVal = "";
			
			string dot;
			string num = "";
			string loc = "";
			System.Collections.ArrayList sideList = new System.Collections.ArrayList();
			
			try 
			{   // for error handling
				dot=dotTOKEN();
				{ // ( ... )+
				int _cnt85=0;
				for (;;)
				{
					if ((LA(1) == NUM_INT))
					{
						num=num_intTOKEN();
						// Case 20 is LOCATION_MODIFIER, which is only ever taken as the suffix of
						// the number just read.
						switch ( LA(1) )
						{
						case 20:
						{
							loc=locationModifierTOKEN();
							break;
						}
						case 1:
						case INTERVENTION:
						case NOTE:
						case NUM_INT:
						case AND:
						case WITH:
						case LISTSEP:
						case NEWLINE:
						{
							break;
						}
						default:
						{
							throw new NoViableAltException(LT(1), getFilename());
						}
						 }
						// Clearing loc after each entry keeps a modifier on its own number and
						// stops it from being repeated on later numbers.
						sideList.Add (num+loc); loc = "";
					}
					else
					{
						if (_cnt85 >= 1)
						{
							break;
						}
						else
						{
							throw new NoViableAltException(LT(1), getFilename());
						}
					}
					
					_cnt85++;
				}
				} // ( ... )+
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( ex, lastMatch , LT(1) );
			}
			
			foreach (string temp in sideList)
			{
				retVal += temp;
			}
			
			lastMatch = "sideList";
			return retVal;
		}
		
	/// <summary>
	/// Parses one tooth with an optional prefix. The position of the operator decides the side:
	/// number then operator sets the right modifier, operator then number sets the left one. For
	/// example, a LOCATION_MODIFIER "r", NUM_INT "11" and then TOOTHLOCOP give ToothId "r11" with a
	/// right modifier.
	/// </summary>
	public ToothInfo  tooth() 				
		{
			ToothInfo retVal = new ToothInfo(DentalLocationManager.isAllowSpecialSide());
			
			string locOp;
			string tempID;
			string locMod = "";
			
			try 
			{   // for error handling
				switch ( LA(1) )
				{
				case LOCATION_MODIFIER:
				{
					locMod=rootId();
					break;
				}
				case 16:
				case NUM_INT:
				case TOOTHLOCOP:
				{
					break;
				}
				default:
				{
					throw new NoViableAltException(LT(1), getFilename());
				}
				 }
				switch ( LA(1) )
				{
				case 16:
				case NUM_INT:
				{
					tempID=toothId();
					locOp=toothLocOpTOKEN();
					
					retVal.ToothId = locMod + tempID;
					retVal.setRightModifier(locOp);
					
					break;
				}
				case TOOTHLOCOP:
				{
					locOp=toothLocOpTOKEN();
					tempID=toothId();
					
					retVal.ToothId = locMod + tempID;
					retVal.setLeftModifier(locOp);
					
					break;
				}
				default:
				{
					throw new NoViableAltException(LT(1), getFilename());
				}
				 }
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new PrireRel.Journal.Parser.Exceptions.JournalRecognitionException ( ex, lastMatch , LT(1) );
			}
			
			
			lastMatch = "tooth";
			return retVal;
		}
		
	/// <summary>
	/// Returns the COLON text; the range callers ignore it and use the call only to consume the
	/// colon.
	/// </summary>
	public string  colonTOKEN() 				
		{
			string retVal = "";
			
			Token  colon = null;
			
			try 
			{   // for error handling
				colon = LT(1);
				match(COLON);
				retVal = colon.getText();
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new JournalRecognitionException ( ex, "colonTOKEN" );
			}
			lastMatch = "colonTOKEN";
			return retVal;
		}
		
	/// <summary>
	/// Returns the raw JAW token text, which becomes a JawInfo id.
	/// </summary>
	public string  jawLocationTOKEN() 				
		{
			string retVal = "";
			
			Token  jawLoc = null;
			
			try 
			{   // for error handling
				jawLoc = LT(1);
				match(JAW);
				retVal = jawLoc.getText();
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new JournalRecognitionException ( ex, "jawLocationTOKEN" );
			}
			lastMatch = "jawLocationTOKEN";
			return retVal;
		}
		
	/// <summary>
	/// Returns the DOT text, which sideList discards.
	/// </summary>
	public string  dotTOKEN() 				
		{
			string retVal = "";
			
			Token  dot = null;
			
			try 
			{   // for error handling
				dot = LT(1);
				match(DOT);
				retVal = dot.getText();
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new JournalRecognitionException ( ex, "dotTOKEN" );
			}
			lastMatch = "dotTOKEN";
			return retVal;
		}
		
	/// <summary>
	/// Returns the NUM_INT text that sideList uses for each side entry.
	/// </summary>
	public string  num_intTOKEN() 				
		{
			string retVal = "";
			
			Token  num_int = null;
			
			try 
			{   // for error handling
				num_int = LT(1);
				match(NUM_INT);
				retVal = num_int.getText();
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new JournalRecognitionException ( ex, "num_intTOKEN" );
			}
			lastMatch = "num_intTOKEN";
			return retVal;
		}
		
	/// <summary>
	/// Returns the raw LOCATION_MODIFIER text, used both as a tooth id prefix and as a side suffix.
	/// </summary>
	public string  locationModifierTOKEN() 				
		{
			string retVal = "";
			
			Token  locMod = null;
			
			try 
			{   // for error handling
				locMod = LT(1);
				match(LOCATION_MODIFIER);
				retVal = locMod.getText();
			}
			catch (JournalRecognitionException ex)
			{
				throw ex;
			}
			catch (RecognitionException ex)
			{
			  throw new JournalRecognitionException ( ex, "locationModifierTOKEN" );
			}
			lastMatch = "locationModifierTOKEN";
			return retVal;
		}
		
	/// <summary>
	/// Consumes one or more WORD tokens and returns the text of the last one only, so WORD "a" WORD
	/// "b" returns "b". It has no try block, so its recognition errors reach the caller unwrapped.
	/// </summary>
	public string  id() 				
		{
			string retVal = "";
			
			Token id = null;
			
			{ // ( ... )+
			int _cnt99=0;
			for (;;)
			{
				if ((LA(1) == WORD))
				{
					id = LT(1);
					match(WORD);
				}
				else
				{
					if (_cnt99 >= 1)
					{
						break;
					}
					else
					{
						throw new NoViableAltException(LT(1), getFilename());
					}
				}
				
				_cnt99++;
			}
			} // ( ... )+
			
			retVal = id.getText();
			
			lastMatch = "id";
			return retVal;
		}
		
		
		private void initializeFactory()
		{
		}
		
		/// <summary>
		/// Bit data for tokenSet_0_, the set of token types that may begin a line in journalEntry.
		/// </summary>
		private static long[] mk_tokenSet_0_()
		{
			long[] data = { 487536L, 0L};
			return data;
		}
		public static readonly BitSet tokenSet_0_ = new BitSet(mk_tokenSet_0_());
		
		/// <summary>
		/// Name of the most recently completed rule. It is static, so one parse overwrites the
		/// value that another parse left behind.
		/// </summary>
		private static string lastMatch = "";
		/// <summary>
		/// Text and token of the last non-ERROR_ID token passed to match, kept in static fields
		/// that every instance shares.
		/// </summary>
		public static string lastMatchedTokenText = "";
		public static Token lastMatchedToken = null;
		public static Token lastEncounteredToken = null;
		
		/// <summary>
		/// Indexed by token type; index 16 is the only entry whose type has no named constant
		/// above.
		/// </summary>
		public static readonly string[] tokenNames_ = new string[] {
			@"""<0>""",
			@"""EOF""",
			@"""<2>""",
			@"""NULL_TREE_LOOKAHEAD""",
			@"""DIAGNOSIS""",
			@"""INTERVENTION""",
			@"""MEDICATION""",
			@"""UNIT""",
			@"""SOFTPART""",
			@"""REGIO""",
			@"""JAW""",
			@"""NEWLINE""",
			@"""AND""",
			@"""ERROR_ID""",
			@"""WITH""",
			@"""LISTSEP""",
			@"""0""",
			@"""NUM_INT""",
			@"""NOTE""",
			@"""TOOTHLOCOP""",
			@"""LOCATION_MODIFIER""",
			@"""DOT""",
			@"""COLON""",
			@"""WORD""",
			@"""ID""",
			@"""WS""",
			@"""DUMMY_TOKEN""",
			@"""SEMICOLON"""
		};
	}
}
