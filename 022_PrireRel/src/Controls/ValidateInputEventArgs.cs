/*
 * Event data pairing an input's current content with one character, where IsValid starts as true.
 */
using System;

namespace PrireRel.Controls
{
	public class ValidateInputEventArgs : EventArgs
	{
		public string Content { get; set; }

		public char Char { get; set; }

		public bool IsValid { get; set; }

		public ValidateInputEventArgs(string content, char c)
		{
			Content = content;
			Char = c;
			IsValid = true;
		}
	}
}
