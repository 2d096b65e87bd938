using System;
using System.Collections.Generic;
using System.Text;
using System.Text.RegularExpressions;

namespace PrireRel.General
{
	public class RichTextXmlConverter
	{
		/// <summary>
		/// Open formatting tags in emit order; the top is the innermost tag written to sb.
		/// </summary>
		Stack<markup> markups;
		/// <summary>
		/// Scratch stack used only inside PopAndRestore to reopen the tags that had to be closed
		/// early.
		/// </summary>
		Stack<markup> remarkups;
		StringBuilder sb;
		public enum markup
		{
			BOLD,
			ITALIC,
			UNDERLINE,
			RIGHT,
			CENTER
		}
		private const string BOLD_TAG_BEGIN = @"<Bold>";
		private const string BOLD_TAG_END = @"</Bold>";
		private const string ITALIC_TAG_BEGIN = @"<Italic>";
		private const string ITALIC_TAG_END = @"</Italic>";
		private const string UNDERLINE_TAG_BEGIN = @"<Underline>";
		private const string UNDERLINE_TAG_END = @"</Underline>";
		private const string CENTER_TAG_BEGIN = @"<Center>";
		private const string CENTER_TAG_END = @"</Center>";
		private const string RIGHT_TAG_BEGIN = @"<Right>";
		private const string RIGHT_TAG_END = @"</Right>";
		private const string LINE = @"<Break />";

		/// <summary>
		/// Converts <paramref name="p"/> to xml.
		/// </summary>
		/// <param name="p">A string of rtf</param>
		/// <returns>Xml code representing <paramref name="p"/></returns>
		public string ParseRichText(string p)
		{
			return ParseRichText(p, true);
		}

		/// <summary>
		/// Converts <paramref name="p"/> to xml. 
		/// </summary>
		/// <param name="p">A string of rtf</param>
		/// <param name="allowNestedTags">True if nested tags are wanted</param>
		/// <returns>Xml code representing <paramref name="p"/></returns>
		public string ParseRichText(string p, bool allowNestedTags)
		{
			// State is reset per call, so one instance is reusable but not safe to share across
			// threads.
			markups = new Stack<markup>();
			remarkups = new Stack<markup>();
			sb = new StringBuilder();
			// Pile of styles that are on.
			int groupDepth = 0;
			List<StyleGroup> styleGroups = new List<StyleGroup>();
			// Index 0 is the outermost style group; groupDepth always indexes the group for the
			// current brace level.
			styleGroups.Insert(groupDepth, new StyleGroup());
			// Regular expression "looker" object.
			string strRegEx = @"(?<backslash>\\\\)|(?<openGroup>{)|(?<special>\\'[a-f0-9]{2})|(?<token>\\[a-zA-Z-0-9]+)|(?<closegroup>})| ?(?<text>[^\\{}]*)";
			Match m = null; /// The current matching ///

			// When parsing this item, we're going to continuously append tokens to the
			//    destination string.

			// An ignorable destination, {\* ...} (e.g. the generator group the RichTextBox writes),
			// holds no text of the message.
			p = Regex.Replace(p, @"\{\\\*[^{}]*\}", "");
			p = p.Replace("&", "&amp;");
			// Escaping happens before parsing so literal text cannot form tags; '&' must go first
			// or the other entities would be escaped twice.
			p = p.Replace("<", "&lt;");
			p = p.Replace(">", "&gt;");
			p = p.Replace("\"", "&quot;");

			// Walk through each item in the string <see cref="p"/>.
			// Stop, thanks to the Regex "looker" <see cref="Match"/>, at any special characters...
			foreach (Match loopMatch in (new Regex(strRegEx)).Matches(p))
			{
				// Examining the lastest "special" character found.
				// If it's a "{", that means start a new style grouping.
				if (loopMatch.Groups["openGroup"].Success == true)
				{
					// Increment group level and create a new style group for that level.
					groupDepth++;
					// Insert at groupDepth keeps the list acting as a stack, one entry per open
					// brace.
					styleGroups.Insert(groupDepth, new StyleGroup());
				}
				// If it's a "}", that means close the group. Put styles back where they
				//   belong: whatever level is below where you are at now.
				if (loopMatch.Groups["closegroup"].Success == true)
				{
					/// <summary>If style groups are closed then the wrong end tags exists</summary>
					/// <example>If code was aaa{\b bbb\par {ccc}ddd} eee the results would have been bbb</Italic></Bold></Break><Break /> aaa bbb ccc </Italic></Bold>ddd eee, note the missing Break</example>
					if (styleGroups[groupDepth].Alignment == (int)Alignment.Center) PopAndRestore(markup.CENTER);
					else if (styleGroups[groupDepth].Alignment == (int)Alignment.Right) PopAndRestore(markup.RIGHT);

					// Order is fixed: alignment first, then bold, italic, underline; PopAndRestore
					// reopens anything pushed above each closed tag.
					if (styleGroups[groupDepth].Bold == true) PopAndRestore(markup.BOLD);
					if (styleGroups[groupDepth].Italic == true) PopAndRestore(markup.ITALIC);
					if (styleGroups[groupDepth].Underline == true) PopAndRestore(markup.UNDERLINE);
					// An unbalanced closing brace at depth 0 would make groupDepth -1 and the next
					// index throw.
					styleGroups.RemoveAt(groupDepth);
					groupDepth--;

				}
				// If it's a "text group", then append that text group to the destination string.	
				if (loopMatch.Groups["text"].Success == true)
				{
					// The "Next" might be adding junk like "\fcharset0". Well, don't add that, silly.
					if (m == null || m.Value.ToLower().Equals(@"\fcharset0") == false)
						sb.Append(loopMatch.Groups["text"].Value);
				}
				// Control words are compared lower-cased and exactly, so "\b" does not match
				// "\bin" and unknown words are dropped.
				if (loopMatch.Groups["token"].Success == true)
				{
					// Paragraph-Defaults CLear.
					if (loopMatch.Value.ToLower().Equals(@"\pard"))
					{
						/// <summary>If pard is followed by non-tagged text then the end tag is missing. in TextControl normal text tag can't be used to close Break, center or Right tag.</summary>
						/// <example>aaa\qc bbbb\pard aaa would result in aaa bbbb<Break /> aaa, note missing Break</example>
						if (styleGroups[groupDepth].Alignment == (int)Alignment.Center) PopAndRestore(markup.CENTER);
						else if (styleGroups[groupDepth].Alignment == (int)Alignment.Right) PopAndRestore(markup.RIGHT);
						// Left alignment emits no tag, so only the recorded state changes.
						styleGroups[groupDepth].Alignment = (int)Alignment.Left;
					}
					// New Line
					else if (loopMatch.Value.ToLower().Equals(@"\par"))
					{
						// A paragraph break becomes a self-closing tag and does not affect the
						// markup stack.
						sb.Append(LINE);
					}
					// Bold
					else if (loopMatch.Value.ToLower().Equals(@"\b"))
					{
						markups.Push(markup.BOLD);
						sb.Append(BOLD_TAG_BEGIN);
						styleGroups[groupDepth].Bold = true;
					}
					else if (loopMatch.Value.ToLower().Equals(@"\b0"))
					{
						// Calling this with no open bold makes Stack.Peek throw
						// InvalidOperationException.
						PopAndRestore(markup.BOLD);
						styleGroups[groupDepth].Bold = false;
					}
					// Italicize
					else if (loopMatch.Value.ToLower().Equals(@"\i"))
					{
						markups.Push(markup.ITALIC);
						sb.Append(ITALIC_TAG_BEGIN);
						styleGroups[groupDepth].Italic = true;
					}
					else if (loopMatch.Value.ToLower().Equals(@"\i0"))
					{
						PopAndRestore(markup.ITALIC);
						styleGroups[groupDepth].Italic = false;
					}
					// Underline
					else if (loopMatch.Value.ToLower().Equals(@"\ul"))
					{
						markups.Push(markup.UNDERLINE);
						sb.Append(UNDERLINE_TAG_BEGIN);
						styleGroups[groupDepth].Underline = true;
					}
					// Center
					else if (loopMatch.Value.ToLower().Equals(@"\qc"))
					{
						markups.Push(markup.CENTER);
						sb.Append(CENTER_TAG_BEGIN);
						styleGroups[groupDepth].Alignment = (int)Alignment.Center;
					}
					// Right Align
					else if (loopMatch.Value.ToLower().Equals(@"\qr"))
					{
						markups.Push(markup.RIGHT);
						sb.Append(RIGHT_TAG_BEGIN);
						styleGroups[groupDepth].Alignment = (int)Alignment.Right;
					}
						else if (loopMatch.Value.ToLower().Equals(@"\ulnone"))
						{
							PopAndRestore(markup.UNDERLINE);
							styleGroups[groupDepth].Underline = false;
						}
				}
				// If this is a "special" character, that means convert it to it's ASCII
				//   representation when appending it to the string.
				if (loopMatch.Groups["special"].Success == true)
				{
					// replace all "speical characters @"\'DD" where
					// DD is a HEXIDECIMAL number with its character
					//   representation using the 2 value in @ MinusBackslahSingleQuoteOrHexidecimals
					sb.Append((char)Convert.ToInt32(loopMatch.Value.Substring(2, 2), 16));
				}
				// If it is a backslash, replace it with its backslash character.
				if (loopMatch.Groups["backslash"].Success == true)
				{
					// if it's a double backslash, mean convert it back to a single
					//   backslash and append that one instead.
					sb.Append(@"\");
				}
				// Remember the last match
				m = loopMatch;
			}
			// Replace all '
			string result = sb.ToString().Replace(@"'", "&apos;");

			// Return the final assembled string.
			if (allowNestedTags == true)
			{
				// Drops tag pairs that wrap only whitespace or &nbsp;, e.g. "<Bold> </Bold>"
				// becomes "". A single pass, so pairs emptied by this removal stay.
				return new Regex(@"<(\w+)>(\s|&nbsp;)*</\1>").Replace(result, string.Empty);
			}
			else {
				// Same empty-pair removal, then repeated opening tags of one kind are collapsed.
				return RemoveNestedTags(new Regex(@"<(\w+)>(\s|&nbsp;)*</\1>").Replace(result, string.Empty));
			}
		}

		#region cleanProcessing

		/// <summary>
		/// Splits the XML into a list where each known tag is its own entry and the text between
		/// tags is one entry, e.g. "a&lt;Bold&gt;b" gives ["a", "&lt;Bold&gt;", "b"].
		/// </summary>
		private List<string> GenerateBlocks(string s)
		{
			s = s.Replace(Environment.NewLine, "");
			string currentblock = "";
			List<string> l = new List<string>();
			while (s.Length > 0)
			{
				if (HandleTag(ref s, LINE, ref currentblock, l))
				{
				}
				else if (HandleTag(ref s, BOLD_TAG_BEGIN, ref currentblock, l))
				{
				}
				else if (HandleTag(ref s, BOLD_TAG_END, ref currentblock, l))
				{
				}
				else if (HandleTag(ref s, ITALIC_TAG_BEGIN, ref currentblock, l))
				{
				}
				else if (HandleTag(ref s, ITALIC_TAG_END, ref currentblock, l))
				{
				}
				else if (HandleTag(ref s, UNDERLINE_TAG_BEGIN, ref currentblock, l))
				{
				}
				else if (HandleTag(ref s, UNDERLINE_TAG_END, ref currentblock, l))
				{
				}
				else if (HandleTag(ref s, CENTER_TAG_BEGIN, ref currentblock, l))
				{
				}
				else if (HandleTag(ref s, CENTER_TAG_END, ref currentblock, l))
				{
				}
				else if (HandleTag(ref s, RIGHT_TAG_BEGIN, ref currentblock, l))
				{
				}
				else if (HandleTag(ref s, RIGHT_TAG_END, ref currentblock, l))
				{
				}
				else
				{
					// No known tag here: move one character into the current text block.
					currentblock += s.Substring(0, 1);
					s = s.Substring(1);
				}
			}
			if (currentblock != "")
			{
				l.Add(currentblock);
			}
			return l;
		}

		/// <summary>
		/// On a match, flushes the pending text as its own block before adding the tag, so tag and
		/// text order is preserved.
		/// </summary>
		private bool HandleTag(ref string source, string tag, ref string currentblock, List<string> blocks)
		{
			if (source.StartsWith(tag))
			{
				if (currentblock != "")
				{
					blocks.Add(currentblock);
					currentblock = "";
				}
				blocks.Add(tag);
				source = source.Substring(tag.Length);
				return true;
			}
			else
			{
				return false;
			}
		}

		/// <summary>
		/// Marks a repeated opening tag, and the next end tag of that kind, as null so they drop
		/// out of the output. Returns true whenever the block is this opening tag.
		/// </summary>
		private bool CleanBlocks(List<string> blocks, int idx, ref bool tagPresent, string begintag, string endtag)
		{
			string block = blocks[idx];
			if (block.Equals(begintag))
			{
				if (tagPresent)
				{
					// Post Tage already one tag so remove this tag
					blocks[idx] = null;
					// remove the following end tag of this kind
					for (int i = idx + 1; i < blocks.Count; i++)
					{
						if (blocks[i] != null)
						{
							if (blocks[i].Equals(endtag))
							{
								blocks[i] = null;
								break;
							}
						}
					}
				}
				else
				{
					tagPresent = true;
				}
				return true;
			}
			return false;
		}

		/// <summary>
		/// tagPresent is set by any end tag or first opening tag and cleared only by a line break,
		/// so a second opening tag before a break is treated as nested.
		/// </summary>
		internal string RemoveNestedTags(string s)
		{
			List<string> blocks = GenerateBlocks(s);
			string result = "";
			bool endTagPreset = false;
			for (int i = 0; i < blocks.Count; i++)
			{
				string block = blocks[i];
				if (block == null)
				{
					continue;
				}
				if (block.Equals(LINE))
				{
					endTagPreset = false;
				}
				else if (block.Equals(BOLD_TAG_END))
				{
					endTagPreset = true;
				}
				else if (block.Equals(ITALIC_TAG_END))
				{
					endTagPreset = true;
				}
				else if (block.Equals(UNDERLINE_TAG_END))
				{
					endTagPreset = true;
				}
				else if (block.Equals(CENTER_TAG_END))
				{
					endTagPreset = true;
				}
				else if (block.Equals(RIGHT_TAG_END))
				{
					endTagPreset = true;
				}
				else if (CleanBlocks(blocks, i, ref endTagPreset, BOLD_TAG_BEGIN, BOLD_TAG_END))
				{
				}
				else if (CleanBlocks(blocks, i, ref endTagPreset, ITALIC_TAG_BEGIN, ITALIC_TAG_END))
				{
				}
				else if (CleanBlocks(blocks, i, ref endTagPreset, UNDERLINE_TAG_BEGIN, UNDERLINE_TAG_END))
				{
				}
				else if (CleanBlocks(blocks, i, ref endTagPreset, CENTER_TAG_BEGIN, CENTER_TAG_END))
				{
				}
				else if (CleanBlocks(blocks, i, ref endTagPreset, RIGHT_TAG_BEGIN, RIGHT_TAG_END))
				{
				}
			}

			// Null entries are the blocks removed by CleanBlocks.
			foreach (string block in blocks)
			{
				// Remove empty tags
				if (block != null)
				{
					result += block;
				}
			}
			return result;
		}
		#endregion

		/// <summary>
		/// Token handling callback used by Regex. Removes attributes.
		/// </summary>
		private static string attributeRemover(Match match)
		{
			// Rebuilds the tag without attributes; "break" is kept self-closing to match the LINE
			// form.
			if (match.Groups["tagwithattribute"].Success)
			{
				if (match.Groups["tagwithattribute"].Value.ToLower().Equals("break"))
					return "<" + match.Groups["tagwithattribute"].Value + " />";
				else return "<" + match.Groups["tagwithattribute"].Value + ">";
			}
			else return "";
		}

		/// <summary>
		/// Markups the stack down to mark and builds the stack up again. Works like a charm.
		/// </summary>
		/// <param name="mark"></param>
		private void PopAndRestore(markup mark)
		{
			// for each markup on the stack until top markup found
			while (markups.Peek() != mark)
			{
				// Every tag above mark must close first, so the XML stays well nested.
				markup pop = markups.Pop();
				// Add end tag.
				switch (pop)
				{
					case markup.BOLD:
						sb.Append(BOLD_TAG_END);
						break;
					case markup.CENTER:
						sb.Append(CENTER_TAG_END);
						break;
					case markup.ITALIC:
						sb.Append(ITALIC_TAG_END);
						break;
					case markup.RIGHT:
						sb.Append(RIGHT_TAG_END);
						break;
					case markup.UNDERLINE:
						sb.Append(UNDERLINE_TAG_END);
						break;
				}
				// push markup on remarkup stack
				remarkups.Push(pop);
			}
			// remove mark from stack
			markups.Pop();
			// end tag mark
			switch (mark)
			{
				case markup.BOLD:
					sb.Append(BOLD_TAG_END);
					break;
				case markup.CENTER:
					sb.Append(CENTER_TAG_END);
					break;
				case markup.ITALIC:
					sb.Append(ITALIC_TAG_END);
					break;
				case markup.RIGHT:
					sb.Append(RIGHT_TAG_END);
					break;
				case markup.UNDERLINE:
					sb.Append(UNDERLINE_TAG_END);
					break;

			}
			// for all remarkups on the stack, add their tags.
			while (remarkups.Count != 0)
			{
				markup remark = remarkups.Pop();
				switch (remark)
				{
					case markup.BOLD:
						sb.Append(BOLD_TAG_BEGIN);
						break;
					case markup.CENTER:
						sb.Append(CENTER_TAG_BEGIN);
						break;
					case markup.ITALIC:
						sb.Append(ITALIC_TAG_BEGIN);
						break;
					case markup.RIGHT:
						sb.Append(RIGHT_TAG_BEGIN);
						break;
					case markup.UNDERLINE:
						sb.Append(UNDERLINE_TAG_BEGIN);
						break;
				}
				// Reopened tags go back on markups in their original order above where mark was.
				markups.Push(remark);
			}
		}

		/// <summary>
		/// Converts <paramref name="xml"/> to rtf.
		/// </summary>
		/// <param name="xml">Xml code as yielded by PraseRSichText</param>
		/// <returns>Rich text code representing <paramref name="xml"/></returns>
		public string ConvertToRTF(string xml)
		{
			// Strips attributes from any tag that carries them so the plain Replace calls below
			// can match exact tag text.
			string pattern = @"\<(?<tagwithattribute>\w+) .*?\>";
			xml = Regex.Replace(xml, pattern, new MatchEvaluator(attributeRemover));
			StringBuilder sb = new StringBuilder();
			///<summary>Default rtf header</summary>
			//Don't change this line it has been playtested
			sb.Append(@"{\rtf1\ansi\ansicpg1252\deff0\deflang1030{\fonttbl{\f0\fnil\fcharset0 Verdana;}}\viewkind4\uc1\pard\f0\fs20 ");
			// The fixed header ends with a space, so the first converted token is separated from
			// it.
			string tmp = xml;
			// Replace
			tmp = tmp.Replace("\r\n", "");
			tmp = tmp.Replace(@"\", @"\\");
			// Each RTF control word gets a trailing space so it cannot merge with following text.
			tmp = tmp.Replace(BOLD_TAG_BEGIN, @"\b ");
			tmp = tmp.Replace(BOLD_TAG_END, @"\b0 ");

			tmp = tmp.Replace(ITALIC_TAG_BEGIN, @"\i ");
			tmp = tmp.Replace(ITALIC_TAG_END, @"\i0 ");

			tmp = tmp.Replace(UNDERLINE_TAG_BEGIN, @"\ul ");
			tmp = tmp.Replace(UNDERLINE_TAG_END, @"\ulnone ");

			// End tags for Right and Center are left in place here; the loops below rewrite them
			// into paragraph resets.
			tmp = tmp.Replace(RIGHT_TAG_BEGIN, @"\qr ");

			tmp = tmp.Replace(CENTER_TAG_BEGIN, @"\qc ");
			tmp = tmp.Replace(LINE, @"\par ");

			// Speciel behandling af <Right> afsnit der ikke indledes med <Break/>
			while (tmp.IndexOf(RIGHT_TAG_END) != -1)
			{
				// RIGHT_TAG_END is 8 characters ("</Right>"); end + 8 is the first character after
				// it.
				int end = tmp.IndexOf(RIGHT_TAG_END);
				int right = tmp.Substring(0, end).LastIndexOf(@"\qr");
				int par = tmp.Substring(0, end).LastIndexOf(@"\par");
				// If "\par " or "\par" sits right before the end tag, the paragraph is already
				// closed, so the tag becomes "\pard ".
				if (right < par && (par + 5 == end || par + 4 == end))
					tmp = tmp.Substring(0, end) + @"\pard " + tmp.Substring(end + 8, tmp.Length - end - 8);
				else
				{
					// Note manipulate order of \par and \right\right so results in     \pard tekst \ qr\par tekst eller\par\pard \qr tekst
					if (tmp.IndexOf(@"\par", end) == end + 8)
						tmp = tmp.Substring(0, end) + tmp.Substring(end + 8, 5) + @"\pard " + tmp.Substring(end + 8 + 5, tmp.Length - end - 8 - 5);
					else
						tmp = tmp.Substring(0, end) + @"\par\pard " + tmp.Substring(end + 8, tmp.Length - end - 8);
				}
			}
			// Speciel behandling af <Center> afsnit der ikke indledes med <Break/>
			while (tmp.IndexOf(CENTER_TAG_END) != -1)
			{
				// CENTER_TAG_END is 9 characters ("</Center>"); the same rewrite as for Right uses
				// end + 9.
				int end = tmp.IndexOf(CENTER_TAG_END);
				int center = tmp.Substring(0, end).LastIndexOf(@"\qc");
				int par = tmp.Substring(0, end).LastIndexOf(@"\par");
				if (center < par && (par + 5 == end || par + 4 == end))
					tmp = tmp.Substring(0, end) + @"\pard " + tmp.Substring(end + 9, tmp.Length - end - 9);
				else
				{
					if (tmp.IndexOf(@"\par", end) == end + 9)
						tmp = tmp.Substring(0, end) + tmp.Substring(end + 9, 5) + @"\pard " + tmp.Substring(end + 9 + 5, tmp.Length - end - 9 - 5);
					else
						tmp = tmp.Substring(0, end) + @"\par\pard " + tmp.Substring(end + 9, tmp.Length - end - 9);
				}
			}

			// Unescaping mirrors ParseRichText; "&amp;" is last so "&amp;lt;" yields "&lt;" rather
			// than "<".
			tmp = tmp.Replace("&lt;", "<");
			tmp = tmp.Replace("&gt;", ">");
			tmp = tmp.Replace("&quot;", "\"");
			tmp = tmp.Replace("&apos;", "'");
			tmp = tmp.Replace("&amp;", "&");

			sb.Append(tmp);
			// Closing paragraph and brace balance the opening "{\rtf1" of the header.
			sb.Append(@"\fs20\par}");
			return sb.ToString();
		}
	}
}
