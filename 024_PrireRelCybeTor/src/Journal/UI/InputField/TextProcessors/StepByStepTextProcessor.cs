/*
 * Adds typed interventions as children of a given intervention item, one per parsed line. Each
 * child is linked to the parent's first diagnose. When the global setting to take the location
 * from diagnoses is on, a child at the default location 313 inherits the parent's anatomy ids. The
 * text is parsed as typed, with no context prefix.
 */
using System;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.UI.InputField.Control;
using PrireRel.Journal;
using PrireRel.Journal.Parser;
using PrireRel.Journal.Parser.Model;

namespace PrireRel.CybeTor.Journal.UI.InputField.TextProcessors
{
    public class StepByStepTextProcessor : GenericTextProcessor
    {
        public StepByStepTextProcessor(string sFollowSetFilePath, InterventionItem parent) : base(sFollowSetFilePath)
        {
			// The parent is used both as the parent of each added intervention and as the source
			// of the default location.
			_intervention = parent;
        }

		protected override string GetParsableText(string inputText)
		{
			return base.GetParsableText(inputText);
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

                foreach (JournalLine jl in je.LineList) 
				{
                    // Every line must carry an intervention. Parse reads jl.Intervention without
                    // checking, relying on this rule.
                    if (jl.Intervention == null)
	                        return false;
				}

                return true;
			} 
			catch (Exception e) 
			{
                System.Console.Write(e);
			}

			return false;
		}

		private InterventionItem _intervention = null;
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
                foreach (JournalLine jl in je.LineList)
				{
					n++;
					// determine default algorithm for locationselect
					if (UseLocationFromDiagnoses)
					{
						// The location's string form is compared with "313". Only that default
						// location is replaced by the parent's anatomy ids.
						if (jl.Intervention.Location.ToString() == (313).ToString())
						{
							DentalLocation dl = new DentalLocation();
							int[] idx = new int[_intervention.Location.Locations.Length];
							for (int i = 0; i < _intervention.Location.Locations.Length; i++)
							{
								idx[i] = _intervention.Location.Locations[i].AnatomyId;
							}
							dl.AnatomyIds = idx;

							jl.Intervention.Location = dl;
						}
					}

					// The child overload attaches the intervention to the parent's first diagnose
					// and always uses the default clinic as its department.
					AddIntervention(cbm, jl.Intervention, _intervention, assignCompletionStatus);
				}
			}   
			catch (Exception)
			{
				throw;
			}
		}
	}
}
