using System;

namespace PrireRel.Journal.Parser.Exceptions
{
	/**
	 * A recognition error of the journal parser. It carries the name of the rule that matched
	 * last (the follow set configuration is keyed by it), the token the parser stopped at and,
	 * when the cause names a single expected token, that token's name.
	 */
	public class JournalRecognitionException : antlr.RecognitionException
	{
		private antlr.RecognitionException cause;

		private String currentRuleName;

		private antlr.Token token;

		private String expectedToken;

		public JournalRecognitionException(antlr.RecognitionException cause, String ruleName)
			: this(cause, ruleName, null)
		{
		}

		public JournalRecognitionException(antlr.RecognitionException cause, String ruleName, antlr.Token token)
			: base(cause != null ? cause.Message : "Parse error in rule " + ruleName)
		{
			this.cause = cause;
			this.currentRuleName = ruleName;
			this.token = token;

			antlr.MismatchedTokenException mismatch = cause as antlr.MismatchedTokenException;
			if (mismatch != null)
			{
				if (this.token == null)
				{
					this.token = mismatch.token;
				}
				// A mismatch of a single token names the token the parser expected.
				if (mismatch.expecting > 0 && mismatch.expecting < CariesJournalParser.tokenNames_.Length)
				{
					expectedToken = CariesJournalParser.tokenNames_[mismatch.expecting].Trim('"');
				}
			}
			antlr.NoViableAltException noViableAlt = cause as antlr.NoViableAltException;
			if (noViableAlt != null && this.token == null)
			{
				this.token = noViableAlt.token;
			}
			if (cause != null)
			{
				line = cause.getLine();
				column = cause.getColumn();
			}
			if (this.token != null)
			{
				line = this.token.getLine();
				column = this.token.getColumn();
			}
		}

		/**
		 * A lexer error, which reaches the parser wrapped in a TokenStreamRecognitionException.
		 */
		public JournalRecognitionException(antlr.TokenStreamRecognitionException e)
			: this(e.recog, "lexer")
		{
		}

		public antlr.RecognitionException Cause
		{
			get
			{
				return cause;
			}
		}

		public String CurrentRuleName
		{
			get
			{
				return currentRuleName;
			}
		}

		public antlr.Token Token
		{
			get
			{
				return token;
			}
		}

		public String ExpectedToken
		{
			get
			{
				return expectedToken;
			}
		}
	}
}
