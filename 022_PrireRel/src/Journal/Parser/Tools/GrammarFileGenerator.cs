/*
 * Produces a grammar file from a template. Each placeholder line, one whose trimmed text starts
 * with '<' and ends with '>', is replaced by lines of quoted keywords taken from the XML keyword
 * set of the same name. generateGrammarFile first reads all lines and records placeholder
 * positions, then expands the placeholders in file order, shifting the positions of later ones as
 * lines are inserted, and finally writes the result. Placeholders with no matching keywords stay
 * unchanged.
 */
using System;
using System.Collections;
using System.Xml;
using System.IO;

namespace PrireRel.Journal.Parser.Tools
{
	/// <summary>Generates a grammar file by replacing tag lines with the keyword tokens from an XML file.</summary>
	public class GrammarFileGenerator
	{
		private const String XML_KEYWORD_PATH = "/tmtkeywords/keywordset";
		private const int KEYWORDS_PR_LINE = 3;

		/// <summary>
		/// This stays null with the parameterless constructor; every placeholder then yields no
		/// keywords and the template is copied through unchanged.
		/// </summary>
		private XmlDocument specialTokenValues;
		private ArrayList tagLineIndex = new ArrayList();

		private class TagIndex
		{
			public String tagName;
			public int tagIndex;

			public TagIndex(String name, int ind)
			{
				tagName = name;
				tagIndex = ind;
			}
		}

		public GrammarFileGenerator()
		{
		}

		public GrammarFileGenerator(String tokenFilename)
		{
			try
			{
				specialTokenValues = new XmlDocument();
				specialTokenValues.Load(tokenFilename);
			}
			catch (System.IO.IOException ge)
			{
				Console.WriteLine("Xml-file not found: " + tokenFilename);
				// The load error is logged and rethrown, so construction fails when the token file
				// cannot be read.
				throw (ge);
			}
		}

		public void generateGrammarFile(String inputGrammarFilename, String outputGrammarFilename)
		{
			ArrayList lines = new ArrayList();
			tagLineIndex.Clear();

			// Read grammar file
			try
			{
				using (StreamReader reader = new StreamReader(inputGrammarFilename, System.Text.Encoding.Default))
				{
					String line, trimmedLine;
					int lineCount = 0;
					while ((line = reader.ReadLine()) != null)
					{
						trimmedLine = line.Trim();
						if (trimmedLine.StartsWith("<") && trimmedLine.EndsWith(">"))
						{
							tagLineIndex.Add(new TagIndex(trimmedLine, lineCount));
						}
						lines.Add(line);
						lineCount++;
					}
				}
				Console.WriteLine("File '" + inputGrammarFilename + "' read - " + lines.Count + " lines");
			}
			catch (System.IO.IOException ge)
			{
				Console.WriteLine("File not found: " + ge.Message);
				// A read failure ends the call without writing any output.
				return;
			}

			// Find and extract special tokens
			for (int i = 0; i < tagLineIndex.Count; i++)
			{
				TagIndex tag = (TagIndex)tagLineIndex[i];
				Console.WriteLine("Tag '" + tag.tagName + "' - line=" + tag.tagIndex);
				ICollection coll = getTokenList(tag.tagName);
				ArrayList tokenList = formatTokenValues(coll);
				int startInd = tag.tagIndex;

				if (tokenList.Count > 0)
				{
					lines.RemoveAt(startInd);
					lines.InsertRange(startInd, tokenList);
					updateTagIndices(tagLineIndex, i, tokenList.Count - 1);
				}
			}
			writeGrammarFile(outputGrammarFilename, lines);
			Console.WriteLine("Done - generated grammar fil written to '" + outputGrammarFilename + "'");
		}

		private void updateTagIndices(ArrayList tagList, int startInd, int delta)
		{
			for (int i = startInd; i < tagList.Count; i++)
			{
				TagIndex t = (TagIndex)tagList[i];
				t.tagIndex += delta;
			}
		}

		/**
		 * Formats a list of tokens for the grammar file.
		 * Splits the list at "KEYWORDS_PR_LINE" to columns seperated with '|' (AND keywords).
		 */
		private ArrayList formatTokenValues(ICollection tokenList)
		{
			ArrayList list = new ArrayList();
			int cnt = 0;
			int colWidth = KEYWORDS_PR_LINE;
			System.Text.StringBuilder buf = new System.Text.StringBuilder();
			foreach (String tok in tokenList)
			{
				buf.Append("\"" + tok + "\"");
				cnt++;
				// Every token except the last one overall is followed by " | ", so a wrapped line
				// ends with the separator.
				if (cnt < tokenList.Count)
				{
					buf.Append(" | ");
				}

				// A line is closed after every third token and after the last token: tokens a, b,
				// c, d give the lines "a" | "b" | "c" | and "d".
				if ((cnt % colWidth == 0) || (cnt == tokenList.Count))
				{
					list.Add(buf.ToString());
					buf = new System.Text.StringBuilder();
				}
			}
			return list;
		}

		private void writeGrammarFile(String outputFilename, ICollection lines)
		{
			try
			{
				// The output file is overwritten, not appended to, using the system default
				// encoding that the reader also uses.
				StreamWriter writer = new StreamWriter(outputFilename, false, System.Text.Encoding.Default);
				foreach (String line in lines)
				{
					writer.WriteLine(line);
				}
				writer.Flush();
				writer.Close();
			}
			catch (System.IO.IOException ge)
			{
				Console.WriteLine("Failed to write grammar file: " + ge.Message);
			}
		}

		private ArrayList getTokenList(String tokenTypeName)
		{
			return getTokenListFromXml(tokenTypeName);
		}

		private ArrayList getTokenListFromXml(String tokenTypeName)
		{
			ArrayList list = new ArrayList();
			char[] trimChars = {'<', '>'};
			// Strips the angle brackets, so the placeholder <keyword> selects the keywordset
			// element whose name attribute is keyword.
			String keywordSetName = tokenTypeName.Trim(trimChars);

			if (specialTokenValues != null)
			{
				XmlNodeList tokenList = specialTokenValues.DocumentElement.SelectNodes(XML_KEYWORD_PATH + "[@name='" + keywordSetName + "']/token");
				foreach (XmlNode node in tokenList)
				{
					list.Add(node.InnerText);
				}
			}
			return list;
		}
	}
}
