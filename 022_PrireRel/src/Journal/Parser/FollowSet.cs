/*
 * Holds the outcome of JournalParser.partialParse: a Status text, the tokens and display texts
 * that may come next, a DataView of valid token values, the rule and token text where matching
 * stopped, the expected token and the recognition exception. Status is fixed by the constructor,
 * and JournalParser passes an error text there for failures and null otherwise. Every other
 * property accepts only its first value.
 */
using System.Data;
using PrireRel.Journal.Parser.Exceptions;

namespace PrireRel.Journal.Parser
{
	public class FollowSet
	{
		string status;
		DataView validTokenValuesView;
		string[] validTokens;
		string[] validDisplayTokens;
		string lastMatchedRule;
		string lastMatchedTokenValue;
		string expectedToken;
		JournalRecognitionException journalException;

		public FollowSet(string status)
		{
			this.status = status;
		}

		public string Status
		{
			get
			{
				return status;
			}
		}

		public DataView ValidTokenValuesView
		{
			get
			{
				return validTokenValuesView;
			}
			set
			{
				// While a value is held, later assignments are ignored. Assigning null leaves the
				// property open, so a later value can still be set. Every setter here follows this
				// pattern.
				if (validTokenValuesView == null)
				{
					validTokenValuesView = value;
				}
			}
		}
		public string[] ValidTokens
		{
			get
			{
				return validTokens;
			}
			set
			{
				if (validTokens == null)
				{
					validTokens = value;
				}
			}
		}
		public string[] ValidDisplayTokens
		{
			get
			{
				return validDisplayTokens;
			}
			set
			{
				if (validDisplayTokens == null)
				{
					validDisplayTokens = value;
				}
			}
		}
		public string ExpectedToken
		{
			get
			{
				return expectedToken;
			}
			set
			{
				if (expectedToken == null)
				{
					expectedToken = value;
				}
			}
		}
		public string LastMatchedRule
		{
			get
			{
				return lastMatchedRule;
			}
			set
			{
				if (lastMatchedRule == null)
				{
					lastMatchedRule = value;
				}
			}
		}
		public string LastMatchedTokenValue
		{
			get
			{
				return lastMatchedTokenValue;
			}
			set
			{
				if (lastMatchedTokenValue == null)
					lastMatchedTokenValue = value;
			}
		}
		public JournalRecognitionException JournalException
		{
			get
			{
				return journalException;
			}
			set
			{
				if (journalException == null)
				{
					journalException = value;
				}
			}
		}
		
	}
}
