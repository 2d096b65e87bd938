/*
 * Adds interventions, or a note, to an existing diagnose item. The typed text is prefixed with the
 * diagnose's term and location so the parser sees a complete diagnosis line. Every parsed line
 * must match that diagnose. A line with interventions adds them as children of the diagnose; a
 * line with only a note sets the diagnose's status note.
 */
using System;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.UI.InputField.Control;
using PrireRel.Journal.Parser;
using PrireRel.Journal.Parser.Model;

namespace PrireRel.CybeTor.Journal.UI.InputField.TextProcessors
{
	public class DiagnosisTextProcessor : GenericTextProcessor
    {
        public DiagnosisTextProcessor(string sFollowSetFilePath, DiagnoseItem parent) : base(sFollowSetFilePath)
        {
			_diagnose = parent;
			if (parent == null)
				throw new ArgumentNullException("parent");
			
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
                    if (JL.Diagnosis == null)
	                        return false;

                    // The parsed code and the diagnose's SKS code are compared case-insensitively.
                    if (!JL.Diagnosis.GEPJCode.ToLower().Equals(_diagnose.SKSCode.ToLower()))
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

		DiagnoseItem _diagnose = null;
		protected override string GetParsableText(string inputText)
		{
			// Location text "n/a" or "patient" is dropped. For example, term "T", location "6+"
			// and input "x" give "T 6+ x". With "patient" the result is "T  x", with two spaces.
			string txtReplaceWhenEmpty = _diagnose.Location.Text.ToLower();
			txtReplaceWhenEmpty = (txtReplaceWhenEmpty.Equals("n/a") || txtReplaceWhenEmpty.Equals("patient")) ? "" : txtReplaceWhenEmpty;
            return string.Format("{0} {1} {2}", _diagnose.Term, txtReplaceWhenEmpty, inputText);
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
                    if (JL.Diagnosis != null)
                    {
                        // Each line must describe the same diagnose according to
                        // InputFieldHelper.IsEqual; otherwise the whole parse aborts.
                        if (InputFieldHelper.IsEqual(_diagnose, JL.Diagnosis))
                        {
							if(JL.Diagnosis.InterventionList != null)
							{
	                            foreach (Intervention i in JL.Diagnosis.InterventionList)
	                            {
									AddIntervention(cbm, i, _diagnose, assignCompletionStatus);
								}
							}
							else if(JL.Diagnosis.Note != null)
							{
								if (_diagnose.Status.SKScode == null) 
                                    _diagnose.Status.SKScode = assignCompletionStatus ? "TMTABA05" : "TMTABA01";

								_diagnose.Status.Note = JL.Diagnosis.Note;
							}
                        } 
                        else
                            throw new Exception("diagnosis not the same");
                    }
                    else
                            throw new Exception("cannot add a diagnose to a diagnose or no intervention");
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
