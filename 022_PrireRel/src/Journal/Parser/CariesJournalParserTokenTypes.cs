/*
 * Integer codes for each token kind. JournalParser compares token Type values against DUMMY_TOKEN,
 * ERROR_ID, LOCATION_MODIFIER, WITH and AND. The values 2 and 16 are not assigned here.
 */
namespace PrireRel.Journal.Parser {
	public class CariesJournalParserTokenTypes {
		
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
		/// <summary>
		/// partialParse builds suggestions only when the failing token has this type, ERROR_ID or
		/// LOCATION_MODIFIER.
		/// </summary>
		public const int DUMMY_TOKEN = 26;
		public const int SEMICOLON = 27;
		
	}
}
