/*
 * Turns free journal text into diagnose, intervention and material items. A JournalParser is
 * configured from the JournalEntryDataManager's parser tables and a follow-set file, and it parses
 * the text into a JournalEntry. Each journal line then becomes items created by a
 * ContinuationBusinessManager, which are collected in the three public lists. Parse(cbm, ...)
 * first resets those lists and then dispatches each line to one of the Insert/Add helpers.
 * Subclasses override GetParsableText to add context, and they override IsValidInput and Parse to
 * accept only certain line shapes. Status codes depend on the assignCompletionStatus flag.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;
using log4net;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.UI.InputField.Control;
using PrireRel.Journal;
using PrireRel.Journal.Parser;
using PrireRel.Journal.Parser.Model;
using PrireRel.Data.Filters;

namespace PrireRel.CybeTor.Journal.UI.InputField
{
	public class GenericTextProcessor : ITextProcessor, IDisposable
	{
		private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		/// <summary>
		/// The lists stay null until ClearCollections runs, and the Add/Insert helpers call Add on
		/// them. Each Parse override therefore calls ClearCollections first.
		/// </summary>
		private List<DiagnoseItem> _Diagnoses = null;
		public List<DiagnoseItem> Diagnoses
		{
			get { return _Diagnoses; }
			set { _Diagnoses = value; }
		}


		private List<InterventionItem> _Interventions = null;
		public List<InterventionItem> Interventions
		{
			get { return _Interventions; }
			set { _Interventions = value; }
		}
	
		private List<MaterialItem> _Materials = null;
		public List<MaterialItem> Materials
		{
			get { return _Materials; } 
			set { _Materials = value; }
		}

		protected JournalParser parser = null;

        public GenericTextProcessor(string sFollowSetFilePath)
        {
            Initialize(sFollowSetFilePath, true, true, true, true, true);
		}

		/// <summary>
		/// A disabled category gets an empty Hashtable. bMaterials governs both the medicament and
		/// the material-unit tables. The static initialize call configures the parser tables, and
		/// the instance is created afterwards.
		/// </summary>
		private void Initialize(string fsFilename, bool bDiagnoses, bool bInterventions, bool bMaterials, bool bLocations, bool bSoftParts)
		{
			JournalEntryManager mgr = DataManagerFactory.JournalEntryDataManager;
			JournalParser.initialize(
				bDiagnoses ? mgr.ParserDiagnoses : new Hashtable(),
				bInterventions ? mgr.ParserInterventions : new Hashtable(),
				bMaterials ? mgr.ParserMedicaments : new Hashtable(),
				bMaterials ? mgr.ParserMaterialUnits : new Hashtable(),
				bLocations ? mgr.ParserLocations : new Hashtable(),
				bSoftParts ? mgr.ParserSoftParts : new Hashtable(),
				fsFilename);

			parser = null;
			parser = new JournalParser();
		}

		/// <summary>
		/// The base version only trims. Subclasses prepend the term or location of their context
		/// item here.
		/// </summary>
		protected virtual string GetParsableText(string inputText)
		{
			return inputText.Trim();
		}

		public FollowSet PartialParse(string inputText)
		{
			// The input is trimmed before GetParsableText sees it, so overrides always receive
			// trimmed text.
			return parser.partialParse(GetParsableText(inputText.Trim()));
		}

		public JournalEntry Parse(string inputText)
		{
			return parser.parseEntry(GetParsableText(inputText.Trim()));
		}

		/// <summary>
		/// Empty or whitespace input is invalid. Any exception, including one from a null input or
		/// from the parser, is swallowed and reported as false.
		/// </summary>
		public virtual bool IsValidInput(string inputText)
		{
			try
			{
				if (inputText.Trim().Length == 0)
					return false;

				// try to parse the input text
				return Parse(inputText) != null;
			}
			catch (Exception)
			{				
			}
			return false;
		}

		public void Dispose()
		{
			// Only the parser reference is dropped. Any Parse call after Dispose throws a
			// NullReferenceException.
			parser = null;
		}

		/// <summary>
		/// A material is kept only when MapMatirial accepts the MedSpec. It takes the
		/// intervention's location and is linked both to the intervention and to the Materials
		/// list.
		/// </summary>
		protected void AddMaterial(ContinuationBusinessManager cbm, MedSpec MM, InterventionItem ii, Intervention i, bool assignCompletionStatus)
		{
			MaterialItem m = cbm.createMaterialItem();
			if(InputFieldHelper.MapMatirial(MM, ref m))
			{
				m.Location = ii.Location;
				ii.Materials.Add(m);

				m.Status.SKScode = assignCompletionStatus ? "TMTABB10" : "TMTAB01";
				Materials.Add(m);
			}
		}

		/// <summary>
		/// The intervention is linked to its diagnose and to the Interventions list. Its department
		/// is resolved from the diagnose, and each of its MedSpec entries becomes a material.
		/// </summary>
		protected InterventionItem AddIntervention(ContinuationBusinessManager cbm, Intervention IV, DiagnoseItem di, bool assignCompletionStatus)
		{
			InterventionItem ii = cbm.createInterventionItem();			
			InputFieldHelper.MapInterventions(IV, ref ii);
			di.Interventions.Add(ii);
			Interventions.Add(ii);

			ii.Status.SKScode = assignCompletionStatus ? "TMTABB10" : "TMTABB03";
			ii.Status.Priority = 1000;
			ii.Status.Department = GetDepartment(di);

			if (IV.Note != null)
				ii.Status.Note = IV.Note;

			if (IV.MedSpec	 != null)
			{
				foreach (MedSpec MM in IV.MedSpec)	
				{
					AddMaterial(cbm, MM, ii, IV, assignCompletionStatus);
				}
			}

			return ii;
		}

		/// <summary>
		/// A child of another intervention is attached to the parent's first diagnose, if the
		/// parent has one. GetDepartment(null) always gives the default clinic.
		/// </summary>
		protected InterventionItem AddIntervention(ContinuationBusinessManager cbm, Intervention IV, InterventionItem parent, bool assignCompletionStatus)
		{
			InterventionItem ii = cbm.createInterventionItem();			
			InputFieldHelper.MapInterventions(IV, ref ii);
			ii.ParentIntervention = parent;
			if(parent.Diagnoses.Count > 0)
				parent.Diagnoses[0].Interventions.Add(ii);
			Interventions.Add(ii);

			ii.Status.SKScode = assignCompletionStatus ? "TMTABB10" : "TMTABB03";
			ii.Status.Priority = 1000;
			ii.Status.Department = GetDepartment(null);

			if (IV.Note != null)
				ii.Status.Note = IV.Note;

			if (IV.MedSpec	 != null)
			{
				foreach (MedSpec MM in IV.MedSpec)	
				{
					AddMaterial(cbm, MM, ii, IV, assignCompletionStatus);
				}
			}

			return ii;
		}

		protected DiagnoseItem AddDiagnosis(ContinuationBusinessManager cbm, Diagnosis d, bool assignCompletionStatus)
		{
			// A diagnosis without a location gets the default location 313 through
			// getLocationReference.
			LocationReference lr = getLocationReference(d.Location);

			DiagnoseItem di = cbm.createDiagnoseItem(d.GEPJCode, lr);
			di.Status.SKScode = assignCompletionStatus ? "TMTABA05" : "TMTABA01";
			di.Status.Priority = 1000;

			if (d.Note != null)
				di.Status.Note = d.Note;

			Diagnoses.Add(di);
			return di;
		}

		protected DiagnoseItem AddDiagnosis(ContinuationBusinessManager cbm, Diagnosis d, DiagnoseItem parent, bool assignCompletionStatus)
		{
			LocationReference lr = getLocationReference(d.Location);

			// Same as the overload above, but the parent diagnose is passed to the manager so the
			// new item is created beneath it.
			DiagnoseItem di = cbm.createDiagnoseItem(d.GEPJCode, lr, parent);
			di.Status.SKScode = assignCompletionStatus ? "TMTABA05" : "TMTABA01";
			di.Status.Priority = 1000;

			if (d.Note != null)
				di.Status.Note = d.Note;

			Diagnoses.Add(di);
			return di;
		}

		/// <summary>
		/// Builds the anatomy id array. It uses the AnatomyIds array when present, otherwise a
		/// one-element array holding AnatomyId. If a soft part is given, each id is replaced by the
		/// ParserLocations entry for "&lt;Focus&gt;.&lt;soft part term&gt;". For example, focus "F"
		/// and term "S" look up key "F.S". A missing entry makes int.Parse throw.
		/// </summary>
		private static int [] checkForTissueCodes(DentalLocation dentalLoc)
		{
			int num = 1;

			// only use the array length if array in dental location is not null
			if(dentalLoc.AnatomyIds != null)
				num = dentalLoc.AnatomyIds.Length;

			// The array always has at least one slot, for the single-AnatomyId case.
			int[] retval = new int[num];

			// only copy if array in dental location is not null
			if (dentalLoc.AnatomyIds != null)
				dentalLoc.AnatomyIds.CopyTo(retval, 0);
			else
				retval[0] = dentalLoc.AnatomyId;

			if (dentalLoc.SoftPart != null)
			{
				JournalSymbolObject softpart = DataManagerFactory.JournalEntryDataManager.Symbols[dentalLoc.SoftPart];
                if (log.IsDebugEnabled)
                    log.DebugFormat("Softpart was {0}, which looked up as {1}", dentalLoc.SoftPart, softpart);

                for (int i = 0; i < retval.Length; i++)
                {
                    JournalLocationObject loc = (JournalLocationObject)DataManagerFactory.JournalEntryDataManager.Locations[retval[i].ToString()];
                    string key = loc.Focus + "." + softpart.Term;
                    string lkup = DataManagerFactory.JournalEntryDataManager.ParserLocations[key] as string;
                    if (log.IsDebugEnabled)
                        log.DebugFormat("Translated for tissues {0} to {1} using key {2}", loc, lkup, key);
                    retval[i] = int.Parse(lkup);
				}
			}

			return retval;
		}

		internal static LocationReference getLocationReference(DentalLocation dentalLoc)
		{
			if (dentalLoc == null)
				return new LocationReference(313);


			return new LocationReference(checkForTissueCodes(dentalLoc));
		}

		/// <summary>
		/// Existing lists are cleared rather than replaced, so callers holding a list reference see
		/// it emptied and refilled.
		/// </summary>
		protected void ClearCollections()
		{
			if (Diagnoses != null)
				Diagnoses.Clear();
			else
				Diagnoses = new List<DiagnoseItem>();

			if (Interventions != null)
				Interventions.Clear();
			else
				Interventions = new List<InterventionItem>();

			if (Materials != null)
				Materials.Clear();
			else
				Materials = new List<MaterialItem>();
		}

		/// <summary>
		/// A note-only line is stored as a diagnose item with code "TMTAR02" at location 313,
		/// optionally beneath a department journal item.
		/// </summary>
		protected void InsertPureNote(ContinuationBusinessManager cbm, string note, DiagnoseItem departmentJournal, bool assignCompletionStatus)
		{
			DiagnoseItem di = cbm.createDiagnoseItem("TMTAR02", new LocationReference(313), departmentJournal);
			di.Status.SKScode = assignCompletionStatus ? "TMTABA05" : "TMTABA01";
			di.Status.Priority = 1000;
			di.Status.Note = note;

			Diagnoses.Add(di);
		}

		/// <summary>
		/// A standalone intervention goes straight into cbm.Interventions with no diagnose. No
		/// department is set and its MedSpec entries are not added as materials.
		/// </summary>
		protected void InsertPureIntervention(ContinuationBusinessManager cbm, Intervention i, bool assignCompletionStatus)
		{
			InterventionItem ii = cbm.createInterventionItem();			
			InputFieldHelper.MapInterventions(i, ref ii);
			cbm.Interventions.Add(ii);
			Interventions.Add(ii);

			ii.Status.SKScode = assignCompletionStatus ? "TMTABB10" : "TMTABB03";
			ii.Status.Priority = 1000;

			if (i.Note != null)
				ii.Status.Note = i.Note;
		}

		protected void InsertPureDiagnosis(ContinuationBusinessManager cbm, Diagnosis d, bool assignCompletionStatus)
		{
			AddDiagnosis(cbm, d, assignCompletionStatus);
		}

		protected void InsertDiagnosisAndInterventions(ContinuationBusinessManager cbm, JournalLine JL, bool assignCompletionStatus)
		{
			DiagnoseItem di = AddDiagnosis(cbm, JL.Diagnosis, assignCompletionStatus);

			// InterventionList must be non-null here; Parse only calls this method after checking
			// that.
			foreach (Intervention i in JL.Diagnosis.InterventionList)
			{
				AddIntervention(cbm, i, di, assignCompletionStatus);
			}
		}

		/// <summary>
		/// Dispatch rules per line. No diagnosis and an intervention gives a pure intervention. No
		/// diagnosis and no intervention gives a pure note. A diagnosis with no intervention list
		/// gives a pure diagnosis. Otherwise the diagnosis is added with its interventions.
		/// Exceptions are rethrown unchanged, leaving any items already added in the lists.
		/// </summary>
		public virtual void Parse(ContinuationBusinessManager cbm, string inputText, bool assignCompletionStatus)
		{
			ClearCollections();

			try
			{
				JournalEntry JE = Parse(inputText);

				// A null LineList leaves the three lists empty.
				if(JE.LineList ==  null)
					return;

				foreach (JournalLine JL in JE.LineList)
				{
					if (JL.Diagnosis == null)
					{
						if (JL.Intervention != null)
						{
							InsertPureIntervention(cbm, JL.Intervention, assignCompletionStatus);
						}
						else
						{
							InsertPureNote(cbm, JL.Note, null, assignCompletionStatus);
						}
					}
					else if (JL.Diagnosis.InterventionList == null)
					{
						InsertPureDiagnosis(cbm, JL.Diagnosis, assignCompletionStatus);
					}
					else
					{
						InsertDiagnosisAndInterventions(cbm, JL, assignCompletionStatus);
					}
				}
			}
			catch (Exception)
			{
				throw;
			}
		}

		/// <summary>
		/// Department text is taken from the term of a "TMTJOUR…" diagnose, or of its parent, with
		/// "Journal" removed. For example, "Surgery Journal" becomes "Surgery". The first clinic
		/// whose shortName matches supplies the id. No match, or a null diagnose, gives
		/// DefaultClinicId.
		/// </summary>
		private static int GetDepartment(DiagnoseItem di)
		{
			string department = string.Empty;

			if (di != null) 
			{
				if (di.SKSCode.ToUpper().StartsWith("TMTJOUR"))
				{
					department = di.Term.Replace("Journal", "").Trim();
				}
				else if ((di.ParentDiagnose != null) && di.ParentDiagnose.SKSCode.ToUpper().StartsWith("TMTJOUR"))
				{
					department = di.ParentDiagnose.Term.Replace("Journal", "").Trim();
				}

				PrireRel.Data.DataList dl = DataManagerFactory.ClinicDataManager.GetDataList(new SingleFieldFilter("shortName", department));
				if (dl.Count > 0)
					return ((PrireRel.General.ClinicObject)dl.First).ClinicId;

			}
			return PrireRel.Configuration.Statics.TMCGeneralConfig.DefaultClinicId.Value;
		}


		/// <summary>
		/// The keyword setting is read again on every access, not cached.
		/// </summary>
		protected static bool UseLocationFromDiagnoses
		{
			get { return DataManagerFactory.KeywordDataManager.IsPositive("GlobalSettings", "useDefaultLocationFromDiagnose"); }
		}
	}
}
