using System;
using System.Collections.Generic;

using PrireRel.Journal.Parser;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.UI.InputField.Control
{
	public interface ITextProcessor : IDisposable
	{
		/// <summary>
		/// Returns what may follow the text so far, for completion while typing.
		/// </summary>
		FollowSet PartialParse(String inputText);

		/// <summary>
		/// Parse the input string into an tmp journal entry
		/// </summary>
		/// <returns></returns>
		PrireRel.Journal.Parser.Model.JournalEntry Parse(String inputText);

		/// <summary>
		/// Checks if the current text box content is a valid journal entry
		/// </summary>
		/// <returns>true if valid input, false otherwise</returns>
		Boolean IsValidInput(String inputText);

		/// <summary>
		/// Parse the input string for action
		/// </summary>
		/// <param name="cbm"></param>
		/// <param name="inputText"></param>
		/// <param name="assignCompletionStatus"></param>
		void Parse(ContinuationBusinessManager cbm, String inputText, Boolean assignCompletionStatus);

		/// <summary>
		/// Lists filled from parsing; settable so callers can preset or clear them.
		/// </summary>
		List<DiagnoseItem> Diagnoses { get; set; }
		List<InterventionItem> Interventions { get; set; }
		List<MaterialItem> Materials { get; set; }
	}
}
