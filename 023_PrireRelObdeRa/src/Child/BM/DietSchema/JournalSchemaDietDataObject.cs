/*
 * Holds the answers of the diet schema and converts them to and from the journal's intervention
 * result format. getJournalInterventionResults packs the fields into one parent result of type
 * TMSAL, whose sub-results are keyed by the TMSALA subcodes and built with string, integer,
 * tri-state and binary wrappers. setFromResult does the reverse: it matches each sub-result by its
 * code, assigns the corresponding property, and then clears hasChanges so a freshly loaded object
 * counts as unchanged. Nullable values are written only when they hold a value, so an unanswered
 * count or yes/no question stays null when a new object is loaded from those results.
 */
using System;
using System.Collections.Generic;
using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;

namespace PrireRel.ObdeRa.Child.BM.DietSchema
{
	/// <summary>
	/// Data object for the diet schema.
	/// </summary>
	public class JournalSchemaDietDataObject : JournalSchemaDataObject
	{
		/// <summary>
		/// Result type of the parent result, returned by GetResultType and set on the object built
		/// by getJournalInterventionResults.
		/// </summary>
		private const string RESULT_TYPE = "TMSAL";

        #region Subcodes

        /// <summary>
        /// Subcodes that identify each sub-result. The same constant must be used when writing and
        /// reading a field, or the value is skipped on load. The two D1 status codes are only
        /// recognised on load and are never written.
        /// </summary>
        private const string ELEM_TEXT = "TMSALA019";
        private const string ELEM_DIET_STATUS_AT_D1 = "TMSALA018";
        private const string ELEM_BREASTFEEDING_STATUS_AT_D1 = "TMSALA017";
        private const string ELEM_M_M_E_WEEKS = "TMSALA016";
        private const string ELEM_M_M_E_MONTHS = "TMSALA015";
        private const string ELEM_M_M_E_DURING_HOSPITILZATION_TEXT = "TMSALA014";
        private const string ELEM_M_M_E_DURING_HOSPITILZATION = "TMSALA013";
        private const string ELEM_IRON_TEXT = "TMSALA012";
        private const string ELEM_IRON = "TMSALA011";
        private const string ELEM_VITAMINS_TEXT = "TMSALA010";
        private const string ELEM_VITAMINS = "TMSALA009";
        private const string ELEM_DIFFICULTIES_WITH_BREASTFEEDING_TEXT = "TMSALA008";
        private const string ELEM_DIFFICULTIES_WITH_BREASTFEEDING = "TMSALA007";
        private const string ELEM_PUT_TO_BREAST_WITHING_TWO_HOURS_TEXT = "TMSALA006";
        private const string ELEM_PUT_TO_BREAST_WITHING_TWO_HOURS = "TMSALA005";
        private const string ELEM_EXPERIENCE_WITH_BREAST_FEEDING_TEXT = "TMSALA004";
        private const string ELEM_EXPERIENCE_WITH_BREAST_FEEDING = "TMSALA003";
        private const string ELEM_MOTHER_WANTS_TO_BREAST_FEED_TEXT = "TMSALA002";
        private const string ELEM_MOTHER_WANTS_TO_BREAST_FEED = "TMSALA001";
        private const string ELEM_PARTIALLY_BREASTFEEDING_AT_8MONTHS = "TMSALA020";

        #endregion

        #region Data members

		private string _text;
		/// <summary>
		/// Start as Null so that an unset count is left out of the results rather than stored as
		/// zero.
		/// </summary>
		private NullableTypes.NullableInt32 _mMEWeeks = NullableTypes.NullableInt32.Null;
		private NullableTypes.NullableInt32 _mMEMonths = NullableTypes.NullableInt32.Null;
		private string _mMEDuringHospitilzationText;
		/// <summary>
		/// Tri-state answers are plain ints passed straight to TriStateSimple; a new object leaves
		/// them at 0.
		/// </summary>
		private int _mMEDuringHospitilzation;
		private string _ironText;
		private int _iron;
		private string _vitaminsText;
		private int _vitamins;
		private string _difficultiesWithBreastfeedingText;
		private int _difficultiesWithBreastfeeding;
		private string _putToBreastWithingTwoHoursText;
		private int _putToBreastWithingTwoHours;
		private string _experienceWithBreastFeedingText;
		private int _experienceWithBreastFeeding;
		private string _motherWantsToBreastFeedText;
        private int _motherWantsToBreastFeed;
	    private DateTime _visitationDate;

        #endregion

        #region Overrides
        protected override string GetResultType()
        {
            return RESULT_TYPE;
        }
        #endregion
        #region Properties

        public string Text
        {
            get { return _text; }
            set { _text = value; }
        }

	    public NullableTypes.NullableInt32 MMEWeeks
	    {
	        get { return _mMEWeeks; }
	        set { _mMEWeeks = value; }
	    }

	    public NullableTypes.NullableInt32 MMEMonths
	    {
	        get { return _mMEMonths; }
	        set { _mMEMonths = value; }
	    }

	    public string MMEDuringHospitilzationText
	    {
	        get { return _mMEDuringHospitilzationText; }
	        set { _mMEDuringHospitilzationText = value; }
	    }

	    public int MMEDuringHospitilzation
	    {
	        get { return _mMEDuringHospitilzation; }
	        set { _mMEDuringHospitilzation = value; }
	    }

	    public string IronText
	    {
	        get { return _ironText; }
	        set { _ironText = value; }
	    }

	    public int Iron
	    {
	        get { return _iron; }
	        set { _iron = value; }
	    }

	    public string VitaminsText
	    {
	        get { return _vitaminsText; }
	        set { _vitaminsText = value; }
	    }

	    public int Vitamins
	    {
	        get { return _vitamins; }
	        set { _vitamins = value; }
	    }

	    public string DifficultiesWithBreastfeedingText
	    {
	        get { return _difficultiesWithBreastfeedingText; }
	        set { _difficultiesWithBreastfeedingText = value; }
	    }

	    public int DifficultiesWithBreastfeeding
	    {
	        get { return _difficultiesWithBreastfeeding; }
	        set { _difficultiesWithBreastfeeding = value; }
	    }

	    public string PutToBreastWithingTwoHoursText
	    {
	        get { return _putToBreastWithingTwoHoursText; }
	        set { _putToBreastWithingTwoHoursText = value; }
	    }

	    public int PutToBreastWithingTwoHours
	    {
	        get { return _putToBreastWithingTwoHours; }
	        set { _putToBreastWithingTwoHours = value; }
	    }

	    public string ExperienceWithBreastFeedingText
	    {
	        get { return _experienceWithBreastFeedingText; }
	        set { _experienceWithBreastFeedingText = value; }
	    }

	    public int ExperienceWithBreastFeeding
	    {
	        get { return _experienceWithBreastFeeding; }
	        set { _experienceWithBreastFeeding = value; }
	    }

	    public string MotherWantsToBreastFeedText
	    {
	        get { return _motherWantsToBreastFeedText; }
	        set { _motherWantsToBreastFeedText = value; }
	    }

	    public int MotherWantsToBreastFeed
	    {
	        get { return _motherWantsToBreastFeed; }
	        set { _motherWantsToBreastFeed = value; }
	    }

	    public DateTime VisitationDate
	    {
	        get { return _visitationDate; }
	        set { _visitationDate = value; }
	    }

        /// <summary>
        /// Delvis amme ved 8 måneder
        /// </summary>
        public bool? BreastfeedingAt8Months { get; set; }


	    #endregion

		/// <summary>
		/// Gets the results without header and date time
		/// </summary>
		/// <returns></returns>
		public override JournalInterventionResultObject[] getJournalInterventionResults()
		{
			// Text is always the first sub-result, even when null; StrSimple receives the value as
			// it is.
			var jiro = new JournalInterventionResultObject
			{
			    ResultType = RESULT_TYPE,
			    SubResults = new List<JournalInterventionResultObject>
			    {
			        new StrSimple(ELEM_TEXT, Text).Result
                }
			};

			// Weeks and months are added only when set, so a reader can tell a missing count from
			// zero.
			if (!MMEWeeks.IsNull)
			{
				jiro.SubResults.Add(new IntegerSimple(ELEM_M_M_E_WEEKS, MMEWeeks.Value).Result);
			}

            if (!MMEMonths.IsNull)
            {
				jiro.SubResults.Add(new IntegerSimple(ELEM_M_M_E_MONTHS, MMEMonths.Value).Result);
            }

            // Each text and tri-state pair is added unconditionally, following the descending
            // subcode order. This puts fourteen such entries into every result, answered or not.
            jiro.SubResults.Add(new StrSimple(ELEM_M_M_E_DURING_HOSPITILZATION_TEXT, MMEDuringHospitilzationText).Result);
            jiro.SubResults.Add(new TriStateSimple(ELEM_M_M_E_DURING_HOSPITILZATION, MMEDuringHospitilzation).Result);

            jiro.SubResults.Add(new StrSimple(ELEM_IRON_TEXT, IronText).Result);
            jiro.SubResults.Add(new TriStateSimple(ELEM_IRON, Iron).Result);

            jiro.SubResults.Add(new StrSimple(ELEM_VITAMINS_TEXT, VitaminsText).Result);
            jiro.SubResults.Add(new TriStateSimple(ELEM_VITAMINS, Vitamins).Result);

            jiro.SubResults.Add(new StrSimple(ELEM_DIFFICULTIES_WITH_BREASTFEEDING_TEXT, DifficultiesWithBreastfeedingText).Result);
            jiro.SubResults.Add(new TriStateSimple(ELEM_DIFFICULTIES_WITH_BREASTFEEDING, DifficultiesWithBreastfeeding).Result);

            jiro.SubResults.Add(new StrSimple(ELEM_PUT_TO_BREAST_WITHING_TWO_HOURS_TEXT, PutToBreastWithingTwoHoursText).Result);
            jiro.SubResults.Add(new TriStateSimple(ELEM_PUT_TO_BREAST_WITHING_TWO_HOURS, PutToBreastWithingTwoHours).Result);

            jiro.SubResults.Add(new StrSimple(ELEM_EXPERIENCE_WITH_BREAST_FEEDING_TEXT, ExperienceWithBreastFeedingText).Result);
            jiro.SubResults.Add(new TriStateSimple(ELEM_EXPERIENCE_WITH_BREAST_FEEDING, ExperienceWithBreastFeeding).Result);

            jiro.SubResults.Add(new StrSimple(ELEM_MOTHER_WANTS_TO_BREAST_FEED_TEXT, MotherWantsToBreastFeedText).Result);
            jiro.SubResults.Add(new TriStateSimple(ELEM_MOTHER_WANTS_TO_BREAST_FEED, MotherWantsToBreastFeed).Result);

            // The partial breastfeeding answer is written only when answered, so null stays
            // distinct from false.
            if (BreastfeedingAt8Months.HasValue)
            {
                jiro.SubResults.Add(new BinarySimple(ELEM_PARTIALLY_BREASTFEEDING_AT_8MONTHS, BreastfeedingAt8Months.Value).Result);
            }

			// Returns a one-element array; setFromResult reads only the first element, so the two
			// stay in step.
			return new[] {jiro};			
		}

        /// <summary>
        /// Expects JIRO to have at least one element; only JIRO[0] is read, and any further
        /// elements are ignored.
        /// </summary>
        public override void setFromResult(JournalInterventionResultObject[] JIRO)
		{
			var l = JIRO[0].SubResults;
            // Sorts the caller's sub-result list in place, so the object passed in is reordered.
            // Because each code sets its own property, order only matters when a code appears
            // twice, in which case the later entry after sorting wins.
            l.Sort(new InterventionResultSorter());
            foreach (JournalInterventionResultObject JR in l)
            {
                if (JR.ResultType == ELEM_TEXT)
                {
                    Text = new StrSimple(JR).StringValue;
                    continue;
                }

                // These two codes are accepted and discarded, since the object has no fields for
                // them.
                if (JR.ResultType == ELEM_DIET_STATUS_AT_D1 ||
                        JR.ResultType == ELEM_BREASTFEEDING_STATUS_AT_D1)
                {
                    continue;
                }

                // IntegerValue is assigned straight to the nullable property. If a count is absent
                // from the list, MMEWeeks or MMEMonths keeps its current value, which is Null on a
                // new object.
                if (JR.ResultType == ELEM_M_M_E_WEEKS)
				{
					MMEWeeks = new IntegerSimple(JR).IntegerValue;
					continue;
				}				
				
				if (JR.ResultType == ELEM_M_M_E_MONTHS)
            	{
					MMEMonths = new IntegerSimple(JR).IntegerValue;
					continue;
            	}
            	if(JR.ResultType == ELEM_M_M_E_DURING_HOSPITILZATION_TEXT)
            	{
            		MMEDuringHospitilzationText = new StrSimple(JR).StringValue;
            		continue;
            	}
            	if(JR.ResultType == ELEM_M_M_E_DURING_HOSPITILZATION)
            	{
            		MMEDuringHospitilzation = new TriStateSimple(JR).TristateValue;
            		continue;
            	}
            	if(JR.ResultType == ELEM_IRON_TEXT)
            	{
            		IronText = new StrSimple(JR).StringValue;
            		continue;
            	}
            	if(JR.ResultType == ELEM_IRON)
            	{
            		Iron = new TriStateSimple(JR).TristateValue;
            		continue;
            	}
            	if(JR.ResultType == ELEM_VITAMINS_TEXT)
            	{
            		VitaminsText = new StrSimple(JR).StringValue;
            		continue;
            	}
            	if(JR.ResultType == ELEM_VITAMINS)
            	{
            		Vitamins = new TriStateSimple(JR).TristateValue;
            		continue;
            	}
            	if(JR.ResultType == ELEM_DIFFICULTIES_WITH_BREASTFEEDING_TEXT)
            	{
            		DifficultiesWithBreastfeedingText = new StrSimple(JR).StringValue;
            		continue;
            	}
            	if(JR.ResultType == ELEM_DIFFICULTIES_WITH_BREASTFEEDING)
            	{
            		DifficultiesWithBreastfeeding = new TriStateSimple(JR).TristateValue;
            		continue;
            	}
            	if(JR.ResultType == ELEM_PUT_TO_BREAST_WITHING_TWO_HOURS_TEXT)
            	{
            		PutToBreastWithingTwoHoursText = new StrSimple(JR).StringValue;
            		continue;
            	}
            	if(JR.ResultType == ELEM_PUT_TO_BREAST_WITHING_TWO_HOURS)
            	{
            		PutToBreastWithingTwoHours = new TriStateSimple(JR).TristateValue;
            		continue;
            	}
            	if(JR.ResultType == ELEM_EXPERIENCE_WITH_BREAST_FEEDING_TEXT)
            	{
            		ExperienceWithBreastFeedingText = new StrSimple(JR).StringValue;
            		continue;
            	}
            	if(JR.ResultType == ELEM_EXPERIENCE_WITH_BREAST_FEEDING)
            	{
            		ExperienceWithBreastFeeding = new TriStateSimple(JR).TristateValue;
            		continue;
            	}
            	if(JR.ResultType == ELEM_MOTHER_WANTS_TO_BREAST_FEED_TEXT)
            	{
            		MotherWantsToBreastFeedText = new StrSimple(JR).StringValue;
            		continue;
            	}
            	if(JR.ResultType == ELEM_MOTHER_WANTS_TO_BREAST_FEED)
            	{
            		MotherWantsToBreastFeed = new TriStateSimple(JR).TristateValue;
            		continue;
                }

                // A missing entry leaves BreastfeedingAt8Months as it was. Codes matched by no
                // branch reach the end of the loop body and are ignored.
                if (JR.ResultType == ELEM_PARTIALLY_BREASTFEEDING_AT_8MONTHS)
                {
                    BreastfeedingAt8Months = new BinarySimple(JR).BinaryValue;
                    continue;
                }
            }

            // The setters above do not touch hasChanges, so clearing it last makes the freshly
            // loaded state count as unchanged rather than as an edit.
            hasChanges = false;
		}
	}
}
