using System;

namespace PrireRel.Journal.Parser.Exceptions
{
	/**
	 * What an input control shows for a parse error: the 1-based line, the unknown text to
	 * underline (null if none), whether the whole line is to be marked, and the help message.
	 */
	public class DisplayError
	{
		private int line;

		private String unknownText;

		private bool markLine;

		private String message;

		public DisplayError(int line, String unknownText, bool markLine, String message)
		{
			this.line = line;
			this.unknownText = unknownText;
			this.markLine = markLine;
			this.message = message;
		}

		public int Line
		{
			get
			{
				return line;
			}
		}

		public String UnknownText
		{
			get
			{
				return unknownText;
			}
		}

		public bool MarkLine
		{
			get
			{
				return markLine;
			}
		}

		public String Message
		{
			get
			{
				return message;
			}
		}
	}
}
