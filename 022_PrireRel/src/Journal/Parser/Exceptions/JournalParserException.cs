using System;

namespace PrireRel.Journal.Parser.Exceptions
{
	/**
	 * The one exception JournalParser lets out. HelpMessage tells an input control which line
	 * failed, what to underline and what to say.
	 */
	public class JournalParserException : Exception
	{
		private DisplayError helpMessage;

		public JournalParserException(String message)
			: base(message)
		{
			helpMessage = new DisplayError(1, null, true, message);
		}

		public JournalParserException(Exception cause)
			: base(cause.Message, cause)
		{
			JournalRecognitionException recognition = cause as JournalRecognitionException;
			if (recognition != null)
			{
				helpMessage = createHelpMessage(recognition);
			}
			else
			{
				helpMessage = new DisplayError(1, null, true, cause.Message);
			}
		}

		public DisplayError HelpMessage
		{
			get
			{
				return helpMessage;
			}
		}

		/**
		 * The 1-based line the error was found on.
		 */
		public int Line
		{
			get
			{
				return helpMessage.Line;
			}
		}

		private static DisplayError createHelpMessage(JournalRecognitionException e)
		{
			int line = e.getLine() > 0 ? e.getLine() : 1;
			antlr.Token token = e.Token;

			// A semantic error (an illegal tooth list or soft part) concerns the whole line.
			if (e.Cause is antlr.SemanticException)
			{
				return new DisplayError(line, null, true, e.Cause.Message);
			}

			// An unknown word at the start of a line is matched before the parser throws, so it
			// is the last token the parser met rather than the exception's token.
			antlr.Token encountered = CariesJournalParser.lastEncounteredToken;
			if (encountered != null && encountered.Type == CariesJournalParserTokenTypes.ERROR_ID)
			{
				token = encountered;
			}
			if (token != null && token.Type == CariesJournalParserTokenTypes.ERROR_ID)
			{
				line = token.getLine() > 0 ? token.getLine() : line;
				return new DisplayError(line, token.getText(), false, "Ukendt ord: '" + token.getText() + "'");
			}

			String unknownText = null;
			if (token != null && token.Type != CariesJournalParserTokenTypes.EOF && token.Type != CariesJournalParserTokenTypes.NEWLINE && token.getText() != null && token.getText().Trim().Length > 0)
			{
				unknownText = token.getText();
			}

			String message;
			if (e.ExpectedToken != null)
			{
				message = "Forventede " + Tools.FollowSetManager.getTokenDisplayText(e.ExpectedToken);
				if (unknownText != null)
				{
					message += ", fandt '" + unknownText + "'";
				}
			}
			else if (unknownText != null)
			{
				message = "'" + unknownText + "' kan ikke stå her";
			}
			else
			{
				message = "Linjen er ikke afsluttet";
			}
			return new DisplayError(line, unknownText, unknownText == null, message);
		}
	}
}
