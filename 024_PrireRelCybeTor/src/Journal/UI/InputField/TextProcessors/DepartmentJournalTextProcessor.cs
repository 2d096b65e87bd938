/*
 * Handles text entered under a department journal diagnose. Only diagnosis lines and note lines
 * are accepted. Each diagnosis is added as a child of the journal item, together with its
 * interventions. A diagnosis typed without a location inherits the journal item's anatomy ids.
 * Note lines become note items beneath the journal.
 */
using System;
using System.Reflection;
using log4net;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.UI.InputField.Control;
using PrireRel.Journal;
using PrireRel.Journal.Parser;
using PrireRel.Journal.Parser.Model;

namespace PrireRel.CybeTor.Journal.UI.InputField.TextProcessors
{
	public class DepartmentJournalTextProcessor : GenericTextProcessor
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public DepartmentJournalTextProcessor(string sFollowSetFilePath, DiagnoseItem departmentJournal) : base(sFollowSetFilePath)
        {
                       // The field is assigned, and the null check made, only after the base
                       // constructor has already initialized the parser.
                       _diagnose = departmentJournal;
				if (departmentJournal == null)
					throw new ArgumentNullException("parent");
			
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
                // A null LineList throws here and is caught, so it counts as invalid.
                if(je.LineList.Count == 0)
					return false;

                foreach (JournalLine JL in je.LineList) 
				{
                    // A line must carry a diagnosis or a note, and no line may carry an
                    // intervention.
                    if (JL.Diagnosis == null)
                    {
                        if (JL.Note == null)
						{
	                        return false;
						}
                    }

					// no intervention context allowed
		            if(JL.Intervention != null) 
					{
						return false;
					}
				}

                return true;
			} 
			catch {}

			return false;
		}

		private DiagnoseItem _diagnose = null;
		public override void Parse(ContinuationBusinessManager cbm, string inputText, bool assignCompletionStatus)
		{
            ClearCollections();

			try
			{
                JournalEntry je = Parse(inputText);
                if(je.LineList == null)
					return;

                foreach (JournalLine JL in je.LineList)
				{
                    if (JL.Diagnosis != null)
                    {
                        // check if location was supplied
                        if (JL.Diagnosis.Location == null)
                        {
                            // The journal item's anatomy ids are copied, so the new diagnose gets
                            // the journal's location instead of the default 313.
                            DentalLocation dl = new DentalLocation();
                            int[] idx = new int[_diagnose.Location.Locations.Length];
                            for (int i = 0; i < _diagnose.Location.Locations.Length; i++)
                            {
                                idx[i] = _diagnose.Location.Locations[i].AnatomyId;
                            }
                            dl.AnatomyIds = idx;

                            JL.Diagnosis.Location = dl;
                        }

				        // found a valid diagnosis
                        DiagnoseItem di = AddDiagnosis(cbm, JL.Diagnosis, _diagnose, assignCompletionStatus);

						if(JL.Diagnosis.InterventionList != null)
						{
	                        // check for valid interventions
	                        foreach (Intervention i in JL.Diagnosis.InterventionList)
	                        {
                                AddIntervention(cbm, i, di, assignCompletionStatus);
	                        }
                        }
                    } 
                    else if (JL.Note != null)
                    {
				        // pure note line
                        InsertPureNote(cbm, JL.Note, _diagnose, assignCompletionStatus);
                    }
                }
			}   
			catch (Exception e) 
			{
                // The error is logged and rethrown; items already added stay in the lists.
                log.Error("DepartmentJournalTextProcessor.Parse failed", e);
                throw;
			}
		}
	}
}
