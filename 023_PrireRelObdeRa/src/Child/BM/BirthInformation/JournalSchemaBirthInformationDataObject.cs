/*
 * Holds birth information as a required gestation age plus an optional Apgar value and an optional
 * number of gestation days. It converts these to and from one root result of type RESULT_TYPE. The
 * nullable values are written only when they are set, and on reading, each value is set only if
 * its element code is present. For example, GestationAge 38 with Apgar null and GestationAgeDays 3
 * produces sub-results only for the gestation-age and days codes.
 */
using System;
using System.Collections.Generic;
using PrireRel;
using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.Journal.ArcheTypes;


namespace PrireRel.ObdeRa.Child.BM.BirthInformation
{
	public class JournalSchemaBirthInformationDataObject : JournalSchemaDataObject
	{
		#region GLOBAL DEFINITIONS

		private const string RESULT_TYPE = "TMTSAB";

		private const string ELEM_GESTATION_AGE				= "TMTSABA001";
		private const string ELEM_APGAR					        = "TMTSABA002";
		private const string ELEM_GESTATION_AGE_DAYS	  = "TMTSABA003";
		#endregion

		#region FIELD DEFINITIONS

		private int _gestationAge;
		private int? _gestationAgeDays;
		private int? _apgar;

		#endregion

		#region GENERIC PROPERTIES

		protected override string GetResultType()
		{
			return RESULT_TYPE;
		}

		#endregion

		#region GENERIC METHODS

		public override JournalInterventionResultObject[] getJournalInterventionResults()
		{
			var results = new JournalInterventionResultObject();

			results.ResultType = RESULT_TYPE;
			results.SubResults = new List<JournalInterventionResultObject>();

			results.SubResults.Add(new IntegerSimple(ELEM_GESTATION_AGE, this.GestationAge).Result);
            if(this.Apgar.HasValue)
                results.SubResults.Add(new IntegerSimple(ELEM_APGAR, this.Apgar.Value).Result);
            if(this.GestationAgeDays.HasValue)
                results.SubResults.Add(new IntegerSimple(ELEM_GESTATION_AGE_DAYS, this.GestationAgeDays.Value).Result);


			return new JournalInterventionResultObject[] { results };
		}

		/// <summary>
		/// Only the first array element is read. Because missing codes are skipped, reloading into
		/// an already-used object keeps an earlier Apgar or days value instead of setting it back
		/// to null. The separate if statements behave like an else-if chain, since each result
		/// carries one type.
		/// </summary>
		public override void setFromResult(JournalInterventionResultObject[] JIRO)
		{
			List<JournalInterventionResultObject> reultlist = JIRO[0].SubResults;
			reultlist.Sort(new InterventionResultSorter());

			foreach (JournalInterventionResultObject result in reultlist)
			{
                if (result.ResultType == ELEM_GESTATION_AGE)
                    this.GestationAge = new IntegerSimple(result).IntegerValue;
                if (result.ResultType == ELEM_APGAR)
                    this.Apgar = new IntegerSimple(result).IntegerValue;
                if (result.ResultType == ELEM_GESTATION_AGE_DAYS)
                    this.GestationAgeDays = new IntegerSimple(result).IntegerValue;
			}

			// Cleared after loading, so that an object filled from storage does not count as
			// changed.
			hasChanges = false;
		}

		#endregion

		#region SPECIFIC PROPERTIES

		public int? Apgar { get { return _apgar; } set { _apgar = value; } }
		public int GestationAge { get { return _gestationAge; } set { _gestationAge = value; } }
		public int? GestationAgeDays { get { return _gestationAgeDays; } set { _gestationAgeDays = value; } }

		#endregion

	}
}
