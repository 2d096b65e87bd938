/*
 * Adds materials, or a note, to an existing intervention item. Each typed line is rewritten into a
 * line naming the intervention, its location and "med" followed by the text. A text in single
 * quotes is passed through as a single note instead. Every parsed line must be the same
 * intervention, and its MedSpec entries become materials of that intervention.
 */
using System;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.UI.InputField.Control;
using PrireRel.Journal.Parser;
using PrireRel.Journal.Parser.Model;

namespace PrireRel.CybeTor.Journal.UI.InputField.TextProcessors
{
	public class InterventionTextProcessor : GenericTextProcessor
    {

        private InterventionItem _intervention = null;

        public InterventionTextProcessor(string sFollowSetFilePath, InterventionItem parent) : base(sFollowSetFilePath)
        {
			_intervention = parent;
			if (parent == null)
				throw new ArgumentNullException("parent");
        }


		protected override string GetParsableText(string inputText)
		{
			// The intervention's location follows its term, as DiagnosisTextProcessor gives it, so
			// the parsed intervention is this one (InputFieldHelper.IsEqual compares the location).
			string location = _intervention.Location.Text.ToLower();
			location = (location.Equals("n/a") || location.Equals("patient")) ? "" : location;
			string term = string.Format("{0} {1}", _intervention.Term, location);

			// A quoted note keeps its own line breaks and gets no "med" prefix.
			if (IsNote(inputText))
			{
                return string.Format("{0} {1}", term, inputText);
			}

			// Each line becomes "<term> <location> med <line>". For example, two lines "a" and "b"
			// under term "X" on 6+ give "X 6+ med a\nX 6+ med b".
			string [] input = inputText.Split('\n');
			string returnTxt = "";
			for(int i=0; i<input.Length; i++)
			{
                string str = input[i];
                string txt = string.Format("{0} med {1}", term, str);
				returnTxt += txt + ((i < input.Length-1) ? "\n" : "");
			}

			
            return returnTxt;
        }

		/// <summary>
		/// The text must start and end with a single quote. A lone "'" also qualifies, because one
		/// character is both first and last.
		/// </summary>
		private bool IsNote(string inputText)
		{
			if(inputText.StartsWith("'") && inputText.EndsWith("'"))
				return true;
			return false;
		}

		public override bool IsValidInput(string inputText)
        {
			try 
			{
                if(inputText.Trim().Length == 0)
                    return false;

                JournalEntry je = Parse(inputText);
                if(je.LineList.Count == 0)
					return false;

				// 	<diagnosis> <intervention>
                foreach (JournalLine JL in je.LineList) 
				{
                    if (JL.Intervention == null)
	                        return false;

                    // The parsed code and the intervention's SKS code are compared
                    // case-insensitively.
                    if (!JL.Intervention.GEPJCode.ToLower().Equals(_intervention.SKSCode.ToLower()))
                            return false;
				}
                return true;
			} 
			catch (Exception) {}

			return false;
		}


		public override void Parse(ContinuationBusinessManager cbm, string inputText, bool assignCompletionStatus)
		{
		    ClearCollections();
			try
			{
                JournalEntry je = Parse(inputText);
                if(je.LineList == null)
					return;

                int n = 0;
				// 	<diagnosis> <intervention>
                foreach (JournalLine JL in je.LineList)
				{
                    n++;
                    if (JL.Intervention != null)
                    {
						if (InputFieldHelper.IsEqual(_intervention, JL.Intervention))
						{
							if (JL.Intervention.MedSpec != null)
							{
								foreach (MedSpec mat in JL.Intervention.MedSpec)
								{
									// Materials inherit the existing intervention's location, and
									// their status codes follow assignCompletionStatus.
									AddMaterial(cbm, mat, _intervention, JL.Intervention, assignCompletionStatus);
								}
							}
							
							// An empty or missing note leaves the existing status note unchanged.
							if(JL.Intervention.Note != null && JL.Intervention.Note.Length > 0)
							{
								_intervention.Status.Note = JL.Intervention.Note;
							}
						} 
						else
							throw new Exception("intervention not the same");
					}
					else
						throw new Exception("intervention not found");
				}
			}
			catch (Exception)
			{
				throw;
			}
		}

	}
}
