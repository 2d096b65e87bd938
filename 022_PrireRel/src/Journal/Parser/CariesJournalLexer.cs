namespace PrireRel.Journal.Parser
{
	using System;
	using System.IO;
	using System.Text;

	using CharBuffer               = antlr.CharBuffer;
	using CharScanner              = antlr.CharScanner;
	using InputBuffer              = antlr.InputBuffer;
	using LexerSharedInputState    = antlr.LexerSharedInputState;
	using NoViableAltForCharException = antlr.NoViableAltForCharException;
	using MismatchedCharException  = antlr.MismatchedCharException;
	using RecognitionException     = antlr.RecognitionException;
	using Token                    = antlr.Token;
	using TokenStream              = antlr.TokenStream;
	using TokenStreamRecognitionException = antlr.TokenStreamRecognitionException;

	/// <summary>
	/// Splits journal text into the tokens CariesJournalParser reads (CariesJournalParserTokenTypes).
	/// <list type="bullet">
	/// <item>Words are looked up in KeywordManager, longest first, so a keyword may span several
	/// words ("Fast fissureforsegling udført"): DIAGNOSIS, INTERVENTION, MEDICATION, UNIT,
	/// SOFTPART in that order of precedence.</item>
	/// <item>Other words: "OK"/"UK" JAW, "med" WITH, "og" AND, "regio" REGIO, a location
	/// modifier (DentalLocationManager) LOCATION_MODIFIER, anything else ERROR_ID.</item>
	/// <item>Digits: a lone "0" is the literal "0" (token type 16), so "05" is "0" followed by
	/// NUM_INT "5" (a milk tooth); other digit runs are NUM_INT.</item>
	/// <item>'+' and '-' TOOTHLOCOP, ',' LISTSEP, '.' DOT, ':' COLON, ';' SEMICOLON, '@'
	/// DUMMY_TOKEN, text in single quotes NOTE (quotes kept), line breaks and blank lines
	/// NEWLINE, blanks WS.</item>
	/// </list>
	/// WS tokens are skipped unless skipWSToken is false; then the token texts add up to the
	/// whole input, which the syntax colouring relies on.
	/// </summary>
	public class CariesJournalLexer : CharScanner, TokenStream
	{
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
		public const int LITERAL_0 = 16;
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

		/// <summary>
		/// The longest text looked up as one keyword.
		/// </summary>
		private const int MAX_KEYWORD_LENGTH = 100;

		/// <summary>
		/// When true (the default) blanks are skipped; when false they come back as WS tokens.
		/// </summary>
		public bool skipWSToken = true;

		public CariesJournalLexer(Stream ins) : this(new StreamReader(ins))
		{
		}

		public CariesJournalLexer(TextReader r) : this(new CharBuffer(r))
		{
		}

		public CariesJournalLexer(InputBuffer ib) : this(new LexerSharedInputState(ib))
		{
		}

		public CariesJournalLexer(LexerSharedInputState state) : base(state)
		{
		}

		public override Token nextToken()
		{
			for (;;)
			{
				try
				{
					Token token = scanToken();
					if (token != null)
					{
						return token;
					}
				}
				catch (RecognitionException e)
				{
					throw new TokenStreamRecognitionException(e);
				}
			}
		}

		/// <summary>
		/// Reads one token; null for skipped blanks.
		/// </summary>
		private Token scanToken()
		{
			int line = getLine();
			int column = getColumn();
			char c = LA(1);

			if (c == EOF_CHAR)
			{
				return createToken(Token.EOF_TYPE, "", line, column);
			}
			if (isBlank(c))
			{
				StringBuilder blanks = new StringBuilder();
				while (isBlank(LA(1)))
				{
					blanks.Append(LA(1));
					consume();
				}
				return skipWSToken ? null : createToken(WS, blanks.ToString(), line, column);
			}
			if (isNewline(c))
			{
				return createToken(NEWLINE, matchNewlines(), line, column);
			}
			if (c == '\'')
			{
				return createToken(NOTE, matchNote(), line, column);
			}
			if (Char.IsDigit(c))
			{
				if (c == '0')
				{
					consume();
					return createToken(LITERAL_0, "0", line, column);
				}
				StringBuilder digits = new StringBuilder();
				while (Char.IsDigit(LA(1)))
				{
					digits.Append(LA(1));
					consume();
				}
				return createToken(NUM_INT, digits.ToString(), line, column);
			}
			if (Char.IsLetter(c))
			{
				return matchWord(line, column);
			}

			int type;
			switch (c)
			{
				case '+':
				case '-':
					type = TOOTHLOCOP;
					break;
				case ',':
					type = LISTSEP;
					break;
				case '.':
					type = DOT;
					break;
				case ':':
					type = COLON;
					break;
				case ';':
					type = SEMICOLON;
					break;
				case '@':
					type = DUMMY_TOKEN;
					break;
				default:
					throw new NoViableAltForCharException(c, getFilename(), line, column);
			}
			consume();
			return createToken(type, c.ToString(), line, column);
		}

		/// <summary>
		/// A run of line breaks, taking blank lines in between along, so that empty lines do not
		/// end the entry.
		/// </summary>
		private string matchNewlines()
		{
			StringBuilder text = new StringBuilder();
			for (;;)
			{
				char c = LA(1);
				if (isNewline(c))
				{
					consume();
					text.Append(c);
					// "\r\n" is one line break.
					if (c == '\r' && LA(1) == '\n')
					{
						consume();
						text.Append('\n');
					}
					newline();
					continue;
				}
				// Blanks followed by another line break belong to a blank line.
				int i = 1;
				while (isBlank(LA(i)))
				{
					i++;
				}
				if (i > 1 && isNewline(LA(i)))
				{
					for (int j = 1; j < i; j++)
					{
						text.Append(LA(1));
						consume();
					}
					continue;
				}
				return text.ToString();
			}
		}

		/// <summary>
		/// Text in single quotes on one line; the quotes are part of the token text.
		/// </summary>
		private string matchNote()
		{
			StringBuilder text = new StringBuilder();
			text.Append(LA(1));
			consume();
			for (;;)
			{
				char c = LA(1);
				if (c == '\'')
				{
					consume();
					text.Append(c);
					return text.ToString();
				}
				if (c == EOF_CHAR || isNewline(c))
				{
					throw new MismatchedCharException(c, '\'', false, this);
				}
				consume();
				text.Append(c);
			}
		}

		private Token matchWord(int line, int column)
		{
			// The text up to the end of the line (at most MAX_KEYWORD_LENGTH characters) is
			// tried as a keyword at every word end, longest first.
			StringBuilder ahead = new StringBuilder();
			for (int i = 1; i <= MAX_KEYWORD_LENGTH; i++)
			{
				char c = LA(i);
				if (c == EOF_CHAR || isNewline(c))
				{
					break;
				}
				ahead.Append(c);
			}
			string text = ahead.ToString();

			for (int end = text.Length; end > 0; end--)
			{
				if (!isWordEnd(text, end))
				{
					continue;
				}
				int type = keywordType(text.Substring(0, end));
				if (type != 0)
				{
					return consumeToken(type, end, line, column);
				}
			}

			int length = 0;
			while (length < text.Length && Char.IsLetter(text[length]))
			{
				length++;
			}
			string word = text.Substring(0, length);

			if (word == KeywordManager.upperJawId || word == KeywordManager.lowerJawId)
			{
				return consumeToken(JAW, length, line, column);
			}
			switch (word.ToLower())
			{
				case "med":
					return consumeToken(WITH, length, line, column);
				case "og":
					return consumeToken(AND, length, line, column);
				case "regio":
					return consumeToken(REGIO, length, line, column);
			}
			if (word == DentalLocationManager.checkForLocationModifier(word))
			{
				return consumeToken(LOCATION_MODIFIER, length, line, column);
			}
			return consumeToken(ERROR_ID, length, line, column);
		}

		/// <summary>
		/// A keyword may end where the next character is no letter or digit, or where letters
		/// and digits meet ("1M2").
		/// </summary>
		private static bool isWordEnd(string text, int end)
		{
			if (end == text.Length)
			{
				return true;
			}
			char before = text[end - 1];
			char after = text[end];
			if (!Char.IsLetterOrDigit(after))
			{
				return !isBlank(before);
			}
			return Char.IsLetter(before) != Char.IsLetter(after);
		}

		/// <summary>
		/// The token type of a known keyword, 0 for anything else (also before the keywords are
		/// loaded).
		/// </summary>
		private static int keywordType(string text)
		{
			if (KeywordManager.DiagnosisMapMod == null)
			{
				return 0;
			}
			if (KeywordManager.isDiagnosis(text))
				return DIAGNOSIS;
			if (KeywordManager.isIntervention(text))
				return INTERVENTION;
			if (KeywordManager.isMedication(text))
				return MEDICATION;
			if (KeywordManager.isMedicationUnit(text))
				return UNIT;
			if (KeywordManager.getSoftPart(text) != null)
				return SOFTPART;
			return 0;
		}

		private Token consumeToken(int type, int length, int line, int column)
		{
			StringBuilder text = new StringBuilder();
			for (int i = 0; i < length; i++)
			{
				text.Append(LA(1));
				consume();
			}
			return createToken(type, text.ToString(), line, column);
		}

		private Token createToken(int type, string text, int line, int column)
		{
			Token token = makeToken(type);
			token.setText(text);
			token.setLine(line);
			token.setColumn(column);
			return token;
		}

		private static bool isBlank(char c)
		{
			return c == ' ' || c == '\t' || c == '\f';
		}

		private static bool isNewline(char c)
		{
			return c == '\r' || c == '\n';
		}
	}
}
