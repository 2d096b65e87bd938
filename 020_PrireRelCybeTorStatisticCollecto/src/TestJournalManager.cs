/*
 * Provides a JournalEntryManager whose location and symbol tables are filled from fixed in-memory
 * data. GetLocations builds the anatomy location table and derives ParserLocations from it. The
 * public CONST_ fields hold the anatomy ids of the entries built there. GetSymbols registers a
 * fixed set of symbol codes, and the tissue-code and visual-metadata hooks supply nothing.
 */
using System.Collections;
using System.Collections.Generic;

using PrireRel.General;
using PrireRel.Journal;

namespace PrireRel.CybeTor.StatisticCollector
{
	internal class TestJournalManager : PrireRel.CybeTor.Journal.BM.Backend.JournalEntryManager
	{
		/// <summary>
		/// Each CONST_ value is the AnatomyId of one entry built in GetLocations. For example,
		/// CONST_6_F1 (230) is focus "+6" with laterality "1", and CONST_LOC_PAT (313) is the
		/// "Patient" entry.
		/// </summary>
		public static int CONST_LOC_PAT = 313;
		public static int CONST_6 = 229;
		public static int CONST_6_F1 = 230;
		public static int CONST_6_F2 = 231;
		public static int CONST_6_F1_SF1 = 1090;
		public static int CONST_6_F1_SF2 = 1142;
		public static int CONST_6_TISSUE = 100142;
		public static int CONST_6_ROOT1 = 25985;
		public static int CONST_7_F1 = 224;
		public static int CONST_05_F1 = 116;

		public TestJournalManager(DentistManager dm) : base(dm) {}

		protected override void GetLocations()
		{
			Locations = new Hashtable();
			JournalLocationObject location = new JournalLocationObject();
			int i;
			// Fills ids 0 to 312 with placeholder entries whose texts are "?", so every id below
			// 313 resolves to some location.
			for (i = 0; i < 313; i++) 
			{
				location = new JournalLocationObject();
				location.Focus = "?";
				location.Laterality = "?";
				location.FocusSksCode = "?";
				location.LateralitySksCode = "";
				location.AnatomyId = i;
				Locations.Add(i.ToString(), location);			
			}

			location = new JournalLocationObject();
			location.Focus = "Patient";
			location.Laterality = "";
			location.FocusSksCode = "TMTBAA99";
			location.LateralitySksCode = "";
			location.AnatomyId = 313;
			Locations.Add(location.AnatomyId.ToString(), location);

			location = new JournalLocationObject();
			location.Focus = "+6";
			location.Laterality = "";
			location.FocusSksCode = "TMTBAA39";
			location.LateralitySksCode = "";
			location.AnatomyId = 229;
			// Ids below 313 already hold a placeholder, so the indexer replaces it; Hashtable.Add
			// would throw on the existing key. Ids 313 and above are new and go in through Add.
			Locations[location.AnatomyId.ToString()] = location;

			location = new JournalLocationObject();
			location.Focus = "+6";
			location.Laterality = "1";
			location.FocusSksCode = "TMTBAA39";
			location.LateralitySksCode = "TMTBBA01";
			location.AnatomyId = 230;
			Locations[location.AnatomyId.ToString()] = location;

			location = new JournalLocationObject();
			location.Focus = "+6";
			location.Laterality = "2";
			location.FocusSksCode = "TMTBAA39";
			location.LateralitySksCode = "TMTBBA02";
			location.AnatomyId = 231;
			Locations[location.AnatomyId.ToString()] = location;

			location = new JournalLocationObject();
			location.Focus = "+6";
			location.Laterality = "1f";
			location.FocusSksCode = "TMTBAA39";
			location.LateralitySksCode = "TMTBBA01F";
			location.AnatomyId = 1090;
			Locations.Add(location.AnatomyId.ToString(), location);
            
			location = new JournalLocationObject();
			location.Focus = "+6";
			location.Laterality = "1df";
			location.FocusSksCode = "TMTBAA39";
			location.LateralitySksCode = "TMTBBA01DF";
			location.AnatomyId = 1142;
			Locations.Add(location.AnatomyId.ToString(), location);
            
			location = new JournalLocationObject();
			location.Focus = "+6";
			location.Laterality = "Labial";
			location.FocusSksCode = "TMTBAA39";
			location.LateralitySksCode = "TMTBBA09D";
			location.AnatomyId = 100142;
			Locations.Add(location.AnatomyId.ToString(), location);


			location = new JournalLocationObject();
			location.Focus = "+7";
			location.Laterality = "1";
			location.FocusSksCode = "TMTBAA38";
			location.LateralitySksCode = "TMTBBA01";
			location.AnatomyId = 224;
			Locations[location.AnatomyId.ToString()] = location;

			location = new JournalLocationObject();
			location.Focus = "M6+";
			location.Laterality = "1";
			location.FocusSksCode = "TMTBAA50M";
			location.LateralitySksCode = "TMTBBA01";
			location.AnatomyId = 25985;
			Locations.Add(location.AnatomyId.ToString(), location);

			location = new JournalLocationObject();
			location.Focus = "05+";
			location.Laterality = "1";
			location.FocusSksCode = "TMTBAA20";
			location.LateralitySksCode = "TMTBBA01";
			location.AnatomyId = 116;
			Locations[location.AnatomyId.ToString()] = location;

			// The tooth names the journal helpers look up, keyed as the server-backed manager
			// keys them (focus, or focus.laterality), each to its lowest anatomy id.
			ParserLocations = new Hashtable();
			List<JournalLocationObject> named = new List<JournalLocationObject>();
			foreach (JournalLocationObject known in Locations.Values)
			{
				named.Add(known);
			}
			// Sorting by id makes the lowest id win when entries share a key. Example: all
			// placeholders share "?.?", which maps to "0", and "+6" with empty laterality maps to
			// "229".
			named.Sort((a, b) => a.AnatomyId.CompareTo(b.AnatomyId));
			foreach (JournalLocationObject known in named)
			{
				string key = string.IsNullOrEmpty(known.Laterality) ? known.Focus : known.Focus + "." + known.Laterality;
				if (!ParserLocations.ContainsKey(key))
				{
					ParserLocations.Add(key, known.AnatomyId.ToString());
				}
			}
		}

		protected override Hashtable GetTissueCodes()
		{
			// No tissue codes are supplied; callers receive null.
			return null;
		
		}

		protected override void GetVisualMetaData()
		{
		}

		protected override void GetSymbols()
		{
			// Registers six symbol codes, each marked as not used.
			Symbols = new Dictionary<string, JournalSymbolObject>();
			Symbols.Add("DK004Q", new JournalSymbolObject { IsUsed = false });
			Symbols.Add("DK005Q", new JournalSymbolObject { IsUsed = false });
			Symbols.Add("DK006Q", new JournalSymbolObject { IsUsed = false });
			Symbols.Add("DK007Q", new JournalSymbolObject { IsUsed = false });
			Symbols.Add("BEAO00", new JournalSymbolObject { IsUsed = false });
			Symbols.Add("BEAO05", new JournalSymbolObject { IsUsed = false });
		}
	}
}
