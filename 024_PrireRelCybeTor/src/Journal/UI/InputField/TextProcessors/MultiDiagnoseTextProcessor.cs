/*
 * Applies each typed intervention to every diagnose in a given list. For each intervention line,
 * one intervention item is created beneath each diagnose. When the global setting to take the
 * location from diagnoses is on, an intervention at the default location 313 instead gets the
 * union of all the diagnoses' anatomy ids. Any line without an intervention aborts the parse.
 */
using System;
using System.Collections;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.UI.InputField.Control;
using PrireRel.Journal;
using PrireRel.Journal.Parser;
using PrireRel.Journal.Parser.Model;

namespace PrireRel.CybeTor.Journal.UI.InputField.TextProcessors
{
    public class MultiDiagnoseTextProcessor : GenericTextProcessor
    {
        /// <summary>
        /// The elements are read as DiagnoseItem; an element of another type makes the foreach
        /// casts throw.
        /// </summary>
        internal ArrayList _diagnoses;
		public MultiDiagnoseTextProcessor(string sFollowSetFile, ArrayList alDiagnoses) : 
            base(sFollowSetFile)
        {
			_diagnoses = alDiagnoses;
			if (_diagnoses == null)
				throw new ArgumentNullException("alDiagnoses");
        }

        protected override string GetParsableText(string inputText)
        {
            return base.GetParsableText(inputText);
        }

        public override bool IsValidInput(string inputText)
        {
            try
            {
                if (inputText.Trim().Length == 0)
                    return false;

                JournalEntry je = Parse(inputText);
                if (je.LineList.Count == 0)
                    return false;

                foreach (JournalLine jl in je.LineList)
                {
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

		/// <summary>
		/// Collects the anatomy ids in first-seen order without duplicates. For example, diagnoses
		/// at [11,12] and [12,13] give [11,12,13].
		/// </summary>
		int [] UniqueDiagnoseLocations
		{
			get 
			{
				ArrayList idx = new ArrayList();
				foreach (DiagnoseItem di in _diagnoses)
					foreach (JournalLocationObject jlo in di.Location.Locations)
						if (! idx.Contains(jlo.AnatomyId))
							idx.Add(jlo.AnatomyId);

				return idx.ToArray(typeof(int)) as int[];
			}
		}

        public override void Parse(ContinuationBusinessManager cbm, string inputText, bool assignCompletionStatus)
        {
            ClearCollections();
            try
            {
                JournalEntry je = Parse(inputText);
                if (je.LineList == null)
                    return;

				// The union is computed once per parse, before the lines are processed.
				int [] uniqueOwnDiagnoseLocations = UniqueDiagnoseLocations;

                int n = 0;
                // 	<diagnosis> <intervention>
                foreach (JournalLine jl in je.LineList)
                {
                    n++;
                    if (jl.Intervention != null)
                    {
                        // determine default algorithm for locationselect
						foreach(DiagnoseItem di in _diagnoses) 
						{
							// The same Intervention object is reused for every diagnose. After the
							// first replacement its location no longer reads "313", so the later
							// diagnoses keep the union.
							if (UseLocationFromDiagnoses)
							{
	                            if (jl.Intervention.Location.ToString() == (313).ToString())
	                            {
		                            DentalLocation dl = new DentalLocation();
		                            dl.AnatomyIds = uniqueOwnDiagnoseLocations;
		                            jl.Intervention.Location = dl;
	                            }
							}
                            AddIntervention(cbm, jl.Intervention, di, assignCompletionStatus);
						}
                    }
                    else
                    {
                        // A line without an intervention aborts the parse; items from earlier
                        // lines remain in the lists.
                        throw new Exception("cannot add a diagnose to a diagnose or no intervention");
                    }
                }
			}
			catch (Exception e)
			{
				System.Console.WriteLine(e);
				throw;
			}
        }

	}
}
