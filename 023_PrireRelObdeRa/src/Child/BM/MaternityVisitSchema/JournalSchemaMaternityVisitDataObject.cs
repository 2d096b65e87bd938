/*
 * Converts one early maternity visit record for a child between typed properties and a flat list
 * of journal result entries, in both directions. The entries sit under one outer result, and each
 * one is a date, a free-text comment or a classification code under an element type.
 * getJournalInterventionResults writes the visitation date, each non-null comment and one
 * classification entry for each flag that compares equal to true, but only while the inherited
 * hasChanges flag is set. setFromResult reads such a list back into the properties and then clears
 * hasChanges. The two directions share the code constants below, so a code changed on one side
 * must change on the other.
 */
using System;
using System.Collections.Generic;
using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;

using NullableTypes;

namespace PrireRel.ObdeRa.Child.BM.MaternityVisitSchema
{
	/// <summary>
	/// TM Sund Maternity visit
	/// Jordemoderbesøg
	/// </summary>
	public class JournalSchemaMaternityVisitDataObject : JournalSchemaDataObject
	{
		#region private static constants

		/// <summary>
		/// Outer result type, returned by GetResultType and used as the prefix of every element and
		/// classification code below; for example ELEM_VISITATION_DATE is this value followed by
		/// "A001".
		/// </summary>
		private const string RESULT_TYPE = "TMSAT";
		
		/// <summary>
		/// Element result types. The comment elements carry string entries, the date element
		/// carries a date entry, and the others carry classification entries whose id is one of the
		/// B-series codes.
		/// </summary>
		private const string ELEM_EX_AND_OBS_COMMENT = RESULT_TYPE + "A004";
		private const string ELEM_EX_AND_OBS = RESULT_TYPE + "A003";
		private const string ELEM_PRESENT_AT_VISITATION = RESULT_TYPE + "A002";
		private const string ELEM_VISITATION_DATE = RESULT_TYPE + "A001";
		private const string ELEM_CONTACT_COMMENT = RESULT_TYPE + "A006";
		private const string ELEM_CONTACT = RESULT_TYPE + "A005";
		private const string ELEM_NUTRITION_COMMENT = RESULT_TYPE + "A008";
		private const string ELEM_NUTRITION = RESULT_TYPE + "A007";
		private const string ELEM_MOTHERS_HEALTH = RESULT_TYPE + "A009";
		private const string ELEM_MOTHERS_HEALTH_COMMENT = RESULT_TYPE + "A010";

		/// <summary>
		/// Classification ids written under ELEM_PRESENT_AT_VISITATION, one entry for each person
		/// marked present, so up to three entries can share that element type.
		/// </summary>
		private const string ELEM_PRESENT_AT_VISITATION_OTHERS = RESULT_TYPE + "B001C";
		private const string ELEM_PRESENT_AT_VISITATION_FATHER = RESULT_TYPE + "B001B";
		private const string ELEM_PRESENT_AT_VISITATION_MOTHER = RESULT_TYPE + "B001A";

		/// <summary>
		/// Classification ids written under ELEM_EX_AND_OBS, one entry for each examination flag
		/// that is true.
		/// </summary>
		private const string RESULT_EX_OBS_NO_COMMENTS = RESULT_TYPE + "B002A";
		private const string RESULT_EX_OBS_CYANOTIC = RESULT_TYPE + "B002B";
		private const string RESULT_EX_OBS_MOTTLED = RESULT_TYPE + "B002C";
		private const string RESULT_EX_OBS_ICTERIC = RESULT_TYPE + "B002D";
		private const string RESULT_EX_OBS_SEARCH_REFLEX = RESULT_TYPE + "B002E";
		private const string RESULT_EX_OBS_CLEFT = RESULT_TYPE + "B002F";
		private const string RESULT_EX_OBS_TIGHT_TONGUES = RESULT_TYPE + "B002G";
		private const string RESULT_EX_OBS_SKIN = RESULT_TYPE + "B002H";
		private const string RESULT_EX_OBS_NAVEL = RESULT_TYPE + "B002I";
		private const string RESULT_EX_OBS_URINATION = RESULT_TYPE + "B002J";
		private const string RESULT_EX_OBS_STOOL = RESULT_TYPE + "B002K";
		private const string RESULT_EX_OBS_OTHER = RESULT_TYPE + "B002L";
		private const string RESULT_EX_OBS_REFERRRED = RESULT_TYPE + "B002M";

		/// <summary>
		/// Classification ids written under ELEM_CONTACT.
		/// </summary>
		private const string RESULT_CONTACT_NO_COMMENTS = RESULT_TYPE + "B003A";
		private const string RESULT_CONTACT_LAX = RESULT_TYPE + "B003B";
		private const string RESULT_CONTACT_QUIVERS = RESULT_TYPE + "B003C";
		private const string RESULT_CONTACT_REACTION_ON_STIMULI = RESULT_TYPE + "B003D";
		private const string RESULT_CONTACT_OTHER = RESULT_TYPE + "B003E";
		private const string RESULT_CONTACT_REFERRED = RESULT_TYPE + "B003F";
		
		/// <summary>
		/// Classification ids written under ELEM_NUTRITION.
		/// </summary>
		private const string RESULT_NUTRITION_NO_COMMENTS = RESULT_TYPE + "B004A";
		private const string RESULT_NUTRITION_ADDITION_MME = RESULT_TYPE + "B004B";
		private const string RESULT_NUTRITION_ONLY_MME = RESULT_TYPE + "B004C";
		private const string RESULT_NUTRITION_FEEDING_TECHNIQUE = RESULT_TYPE + "B004D";
		private const string RESULT_NUTRITION_MEAL_FREQUENCY = RESULT_TYPE + "B004E";
		private const string RESULT_NUTRITION_REGURGITATION = RESULT_TYPE + "B004F";
		private const string RESULT_NUTRITION_OTHER = RESULT_TYPE + "B004G";
		private const string RESULT_NUTRITION_REFERRED = RESULT_TYPE + "B004H";

		private const string RESULT_MOTHERS_HEALTH_NO_COMMENTS = RESULT_TYPE + "B005A";
		private const string RESULT_MOTHERS_HEALTH_CRACKED_NIPPLES = RESULT_TYPE + "B005B";
		private const string RESULT_MOTHERS_HEALTH_BREAST_TENDERNESS = RESULT_TYPE + "B005C";
		private const string RESULT_MOTHERS_HEALTH_EARLIER_BREASTFEEDING_PROBLEMS = RESULT_TYPE + "B005D";
		private const string RESULT_MOTHERS_HEALTH_BREAST_SURGERY = RESULT_TYPE + "B005E";
		private const string RESULT_MOTHERS_HEALTH_BLEEDING = RESULT_TYPE + "B005F";
		private const string RESULT_MOTHERS_HEALTH_SECTIO = RESULT_TYPE + "B005G";
		private const string RESULT_MOTHERS_HEALTH_RUPTURE = RESULT_TYPE + "B005H";
		private const string RESULT_MOTHERS_HEALTH_PAIN = RESULT_TYPE + "B005I";
		private const string RESULT_MOTHERS_HEALTH_PRECIPITATES = RESULT_TYPE + "B005J";
		private const string RESULT_MOTHERS_HEALTH_OTHER = RESULT_TYPE + "B005K";
		private const string RESULT_MOTHERS_HEALTH_REFERRED = RESULT_TYPE + "B005L";

		#endregion

		/// <summary>
		/// The base class asks for this code, and it is the same value this class puts on the outer
		/// result it builds.
		/// </summary>
		protected override string GetResultType()
		{
			return RESULT_TYPE;
		}
		#region SchemaInfo

		/// <summary>
		/// Fixed display title, the same for every instance and not taken from any result data.
		/// </summary>
		public string SchemaTitel
		{
			get { return "Barsel / tidligt besøg"; }
		}

		/// <summary>
		/// Reads the documentation date from the inherited Header and throws a plain Exception when
		/// no header is attached, so callers must attach or load a header before reading it.
		/// </summary>
		public DateTime Documented
		{
			get
			{
				if (Header == null)
				{
					throw new Exception("The maternity Visitation schema selected does not have a header associated.");
				}
				return Header.DocumentedDate;
			}
		}

		/// <summary>
		/// Same header precondition as Documented; the int comes straight from Header.DocumentedBy.
		/// </summary>
		public int DocumentedBy
		{
			get
			{
				if (Header == null)
				{
					throw new Exception("The maternity Visitation schema selected does not have a header associated.");
				}
				return Header.DocumentedBy;
			}
		}
		#endregion
		#region Schema DataObjects
		#region Visitation data

		/// <summary>
		/// Not nullable, so it is always written; if it is never assigned, the entry carries
		/// default(DateTime), which is DateTime.MinValue.
		/// </summary>
		public DateTime VisitationDate { get; set; }
		/// <summary>
		/// Tri-state, but only true survives a save: false and null both leave out the entry, and
		/// reading it back leaves the property at whatever it held before, null on a fresh object.
		/// </summary>
		public Boolean? PresentOthers { get; set; }
		public Boolean? PresentFather { get; set; }
		public Boolean? PresentMother { get; set; }

		/// <summary>
		/// Written only when not null, so any other string value, including an empty one, produces
		/// a string entry.
		/// </summary>
		public String ExAndObsComment { get; set; }
		/// <summary>
		/// Stored as Boolean? while the flags below use NullableBoolean from NullableTypes; in both
		/// cases an entry is written only when the value compares equal to true.
		/// </summary>
		public Boolean? ExAndObsNoComments { get; set; }
		public NullableBoolean ExAndObsCyanotic { get; set; }
		public NullableBoolean ExAndObsMottled { get; set; }
		public NullableBoolean ExAndObsIcteric { get; set; }
		public NullableBoolean ExAndObsSearchReflex { get; set; }
		public NullableBoolean ExAndObsCleft { get; set; }
		public NullableBoolean ExAndObsTightTongues { get; set; }
		public NullableBoolean ExAndObsSkin { get; set; }
		public NullableBoolean ExAndObsNavel { get; set; }
		public NullableBoolean ExAndObsStool { get; set; }
		public NullableBoolean ExAndObsOther { get; set; }
		public NullableBoolean ExAndObsUrination { get; set; }
		public NullableBoolean ExAndObsReferred { get; set; }

		/// <summary>
		/// The contact and nutrition sections follow the same pattern as the examination section:
		/// one comment string, a no-comments flag and one flag for each classification id.
		/// </summary>
		public String ContactComment { get; set; }
		public Boolean? ContactNoComments { get; set; }
		public NullableBoolean ContactLax { get; set; }
		public NullableBoolean ContactQuivers { get; set; }
		public NullableBoolean ContactReactionOnStimuli { get; set; }
		public NullableBoolean ContactOther { get; set; }
		public NullableBoolean ContactReferred { get; set; }

		public String NutritionComment { get; set; }
		public Boolean? NutritionNoComments { get; set; }
		public NullableBoolean NutritionAdditionMme { get; set; }
		public NullableBoolean NutritionOnlyMme { get; set; }
		public NullableBoolean NutritionFeedingTechnique { get; set; }
		public NullableBoolean NutritionMealFrequency { get; set; }
		public NullableBoolean NutritionRegurgigation { get; set; }
		public NullableBoolean NutritionOther { get; set; }
		public NullableBoolean NutritionReferred { get; set; }

		#endregion

		#endregion
		#region Methods

		/// <summary>
		/// Builds the save form of the record: a single outer result whose SubResults hold the
		/// entries in a fixed order (date, presence, examination, contact, nutrition). Each flag
		/// adds at most one entry. For example, PresentFather true, ExAndObsCyanotic true and all
		/// else unset gives three sub-results: the date, a presence entry with the father code, and
		/// an examination entry with the cyanotic code.
		/// </summary>
		public override JournalInterventionResultObject[] getJournalInterventionResults()
		{
			// When hasChanges is false the method returns an empty array and not an outer result
			// with no entries. Setting the auto-properties here does not set hasChanges by itself.
			if (hasChanges)
			{
				// The outer result has no value of its own; it only carries the result type and
				// the list of sub-results.
				JournalInterventionResultObject JIOOuter = new JournalInterventionResultObject();
			    JIOOuter.ResultType = RESULT_TYPE;
			    JIOOuter.SubResults = new List<JournalInterventionResultObject>();

				// Added with no check, so every saved record carries a date entry even when
				// VisitationDate was never set.
				JIOOuter.SubResults.Add(new DateSimple(ELEM_VISITATION_DATE, VisitationDate).Result);

				// The null check followed by the true check has the same effect as the single ==
				// true test used for the flags further down; only true adds an entry.
				if(PresentOthers != null)
				{
					if (PresentOthers == true)
					{
						JIOOuter.SubResults.Add(new KlassSimple(ELEM_PRESENT_AT_VISITATION, ELEM_PRESENT_AT_VISITATION_OTHERS).Result);
					}
				}
				if (PresentFather != null)
				{
					if (PresentFather == true)
					{
						JIOOuter.SubResults.Add(new KlassSimple(ELEM_PRESENT_AT_VISITATION, ELEM_PRESENT_AT_VISITATION_FATHER).Result);
					}
				}
				if (PresentMother != null)
				{
					if (PresentMother == true)
					{
						JIOOuter.SubResults.Add(new KlassSimple(ELEM_PRESENT_AT_VISITATION, ELEM_PRESENT_AT_VISITATION_MOTHER).Result);
					}
				}
				// The comment entry is added before the flags of its section, which keeps the
				// section order stable in the output.
				if (ExAndObsComment != null)
				{
					JIOOuter.SubResults.Add(new StrSimple(ELEM_EX_AND_OBS_COMMENT, ExAndObsComment).Result);
				}
				if (ExAndObsNoComments != null)
				{
					if( ExAndObsNoComments == true)
					{
						JIOOuter.SubResults.Add(new KlassSimple(ELEM_EX_AND_OBS, RESULT_EX_OBS_NO_COMMENTS).Result);
					}
				}

				// Each examination flag maps to its own classification id under the same element
				// type, so several true flags give several entries with ELEM_EX_AND_OBS as their
				// type.
				if (ExAndObsCyanotic == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_EX_AND_OBS, RESULT_EX_OBS_CYANOTIC).Result);
				}
				if (ExAndObsMottled == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_EX_AND_OBS, RESULT_EX_OBS_MOTTLED).Result);
				}
				if (ExAndObsIcteric == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_EX_AND_OBS, RESULT_EX_OBS_ICTERIC).Result);
				}
				if (ExAndObsSearchReflex == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_EX_AND_OBS, RESULT_EX_OBS_SEARCH_REFLEX).Result);
				}
				if (ExAndObsCleft == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_EX_AND_OBS, RESULT_EX_OBS_CLEFT).Result);
				}
				if (ExAndObsTightTongues == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_EX_AND_OBS, RESULT_EX_OBS_TIGHT_TONGUES).Result);
				}
				if (ExAndObsSkin == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_EX_AND_OBS, RESULT_EX_OBS_SKIN).Result);
				}
				if (ExAndObsNavel == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_EX_AND_OBS, RESULT_EX_OBS_NAVEL).Result);
				}
				if (ExAndObsUrination == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_EX_AND_OBS, RESULT_EX_OBS_URINATION).Result);
				}
				if (ExAndObsStool == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_EX_AND_OBS, RESULT_EX_OBS_STOOL).Result);
				}
				if (ExAndObsOther == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_EX_AND_OBS, RESULT_EX_OBS_OTHER).Result);
				}
				if (ExAndObsReferred == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_EX_AND_OBS, RESULT_EX_OBS_REFERRRED).Result);
				}

				// Contact section: same pattern as examination, with ids under ELEM_CONTACT.
				if (ContactComment != null)
				{
					JIOOuter.SubResults.Add(new StrSimple(ELEM_CONTACT_COMMENT, ContactComment).Result);
				}
				if (ContactNoComments != null)
				{
					if (ContactNoComments == true)
					{
						JIOOuter.SubResults.Add(new KlassSimple(ELEM_CONTACT, RESULT_CONTACT_NO_COMMENTS).Result);
					}
				}
				if (ContactLax == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_CONTACT, RESULT_CONTACT_LAX).Result);
				}
				if (ContactQuivers == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_CONTACT, RESULT_CONTACT_QUIVERS).Result);
				}
				if (ContactReactionOnStimuli == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_CONTACT, RESULT_CONTACT_REACTION_ON_STIMULI).Result);
				}
				if (ContactOther == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_CONTACT, RESULT_CONTACT_OTHER).Result);
				}
				if (ContactReferred == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_CONTACT, RESULT_CONTACT_REFERRED).Result);
				}

				// Nutrition section: same pattern, with ids under ELEM_NUTRITION.
				if (NutritionComment != null)
				{
					JIOOuter.SubResults.Add(new StrSimple(ELEM_NUTRITION_COMMENT, NutritionComment).Result);
				}
				if (NutritionNoComments != null)
				{
					if (NutritionNoComments == true)
					{
						JIOOuter.SubResults.Add(new KlassSimple(ELEM_NUTRITION, RESULT_NUTRITION_NO_COMMENTS).Result);
					}
				}
				if (NutritionAdditionMme == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_NUTRITION, RESULT_NUTRITION_ADDITION_MME).Result);
				}
				if (NutritionOnlyMme == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_NUTRITION, RESULT_NUTRITION_ONLY_MME).Result);
				}
				if (NutritionFeedingTechnique == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_NUTRITION, RESULT_NUTRITION_FEEDING_TECHNIQUE).Result);
				}
				if (NutritionMealFrequency == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_NUTRITION, RESULT_NUTRITION_MEAL_FREQUENCY).Result);
				}
				if (NutritionRegurgigation == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_NUTRITION, RESULT_NUTRITION_REGURGITATION).Result);
				}
				if (NutritionOther == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_NUTRITION, RESULT_NUTRITION_OTHER).Result);
				}
				if (NutritionReferred == true)
				{
					JIOOuter.SubResults.Add(new KlassSimple(ELEM_NUTRITION, RESULT_NUTRITION_REFERRED).Result);
				}

				// Always exactly one outer result when there are changes; setFromResult relies on
				// this shape by reading only index 0.
				return new JournalInterventionResultObject[] { JIOOuter };
			}
			// The empty array means there is nothing to save; it is not an error.
			return new JournalInterventionResultObject[] {};
		}

		/// <summary>
		/// Loads the properties from a result array shaped like the one
		/// getJournalInterventionResults returns. It only sets values and never clears them, so a
		/// flag that is already true stays true when its entry is missing, and a null flag stays
		/// null.
		/// </summary>
		public override void setFromResult(JournalInterventionResultObject[] JIRO)
		{
			// Needs a non-empty array whose first element has a non-null SubResults list; an empty
			// array throws IndexOutOfRangeException. Any elements after index 0 are ignored.
			List<JournalInterventionResultObject> JIOList = JIRO[0].SubResults;
			// List.Sort reorders the caller's own SubResults list in place, because JIOList refers
			// to that same list and is not a copy.
			JIOList.Sort(new InterventionResultSorter());

			// Each entry is matched by its result type and, for classification entries, by its
			// classification id. The first branch that matches wins, and an entry that matches no
			// branch is skipped without any error.
			foreach (JournalInterventionResultObject JIO in JIOList)
			{
				// Reads the date entry; if the input has more than one, the last one in sorted
				// order wins.
				if (JIO.ResultType == ELEM_VISITATION_DATE)
				{
					VisitationDate = new DateSimple(JIO).DateValue;
				}
				else if (JIO.ResultType == ELEM_PRESENT_AT_VISITATION && new KlassSimple(JIO).KlassIdValue == ELEM_PRESENT_AT_VISITATION_OTHERS)
				{
					PresentOthers = true;
				}
				else if (JIO.ResultType == ELEM_PRESENT_AT_VISITATION && new KlassSimple(JIO).KlassIdValue == ELEM_PRESENT_AT_VISITATION_FATHER)
				{
					PresentFather = true;
				}
				else if (JIO.ResultType == ELEM_PRESENT_AT_VISITATION && new KlassSimple(JIO).KlassIdValue == ELEM_PRESENT_AT_VISITATION_MOTHER)
				{
					PresentMother = true;
				}

				else if (JIO.ResultType == ELEM_EX_AND_OBS_COMMENT)
				{
						// A later comment entry of the same type overwrites an earlier one, so
						// with duplicates the sort order decides which text is kept.
						ExAndObsComment = new StrSimple(JIO).StringValue;
				}
				else if (JIO.ResultType == ELEM_EX_AND_OBS && new KlassSimple(JIO).KlassIdValue == RESULT_EX_OBS_NO_COMMENTS)
				{
					ExAndObsNoComments = true;
				}
				else if (JIO.ResultType == ELEM_EX_AND_OBS && new KlassSimple(JIO).KlassIdValue == RESULT_EX_OBS_CYANOTIC)
				{
					ExAndObsCyanotic = true;
				}
				else if (JIO.ResultType == ELEM_EX_AND_OBS && new KlassSimple(JIO).KlassIdValue == RESULT_EX_OBS_MOTTLED)
				{
					ExAndObsMottled = true;
				}
				else if (JIO.ResultType == ELEM_EX_AND_OBS && new KlassSimple(JIO).KlassIdValue == RESULT_EX_OBS_ICTERIC)
				{
					ExAndObsIcteric = true;
				}
				else if (JIO.ResultType == ELEM_EX_AND_OBS && new KlassSimple(JIO).KlassIdValue == RESULT_EX_OBS_SEARCH_REFLEX)
				{
					ExAndObsSearchReflex = true;
				}
				else if (JIO.ResultType == ELEM_EX_AND_OBS && new KlassSimple(JIO).KlassIdValue == RESULT_EX_OBS_CLEFT)
				{
					ExAndObsCleft = true;
				}
				else if (JIO.ResultType == ELEM_EX_AND_OBS && new KlassSimple(JIO).KlassIdValue == RESULT_EX_OBS_TIGHT_TONGUES)
				{
					ExAndObsTightTongues = true;
				}
				else if (JIO.ResultType == ELEM_EX_AND_OBS && new KlassSimple(JIO).KlassIdValue == RESULT_EX_OBS_SKIN)
				{
					ExAndObsSkin = true;
				}
				else if (JIO.ResultType == ELEM_EX_AND_OBS && new KlassSimple(JIO).KlassIdValue == RESULT_EX_OBS_NAVEL)
				{
					ExAndObsNavel = true;
				}
				else if (JIO.ResultType == ELEM_EX_AND_OBS && new KlassSimple(JIO).KlassIdValue == RESULT_EX_OBS_URINATION)
				{
					ExAndObsUrination = true;
				}
				else if (JIO.ResultType == ELEM_EX_AND_OBS && new KlassSimple(JIO).KlassIdValue == RESULT_EX_OBS_STOOL)
				{
					ExAndObsStool = true;
				}
				else if (JIO.ResultType == ELEM_EX_AND_OBS && new KlassSimple(JIO).KlassIdValue == RESULT_EX_OBS_OTHER)
				{
					ExAndObsOther = true;
				}
				else if (JIO.ResultType == ELEM_EX_AND_OBS && new KlassSimple(JIO).KlassIdValue == RESULT_EX_OBS_REFERRRED)
				{
					ExAndObsReferred = true;
				}

				else if (JIO.ResultType == ELEM_CONTACT_COMMENT)
				{
				// Contact comment: same overwrite rule as the examination comment.
				ContactComment = new StrSimple(JIO).StringValue;
				}
			else if (JIO.ResultType == ELEM_CONTACT && new KlassSimple(JIO).KlassIdValue == RESULT_CONTACT_NO_COMMENTS)
				{
					ContactNoComments = true;
				}
			else if (JIO.ResultType == ELEM_CONTACT && new KlassSimple(JIO).KlassIdValue == RESULT_CONTACT_LAX)
				{
					ContactLax = true;
				}
			else if (JIO.ResultType == ELEM_CONTACT && new KlassSimple(JIO).KlassIdValue == RESULT_CONTACT_QUIVERS)
				{
					ContactQuivers = true;
				}
			else if (JIO.ResultType == ELEM_CONTACT && new KlassSimple(JIO).KlassIdValue == RESULT_CONTACT_REACTION_ON_STIMULI)
				{
					ContactReactionOnStimuli = true;
				}
			else if (JIO.ResultType == ELEM_CONTACT && new KlassSimple(JIO).KlassIdValue == RESULT_CONTACT_OTHER)
				{
					ContactOther = true;
				}
			else if (JIO.ResultType == ELEM_CONTACT && new KlassSimple(JIO).KlassIdValue == RESULT_CONTACT_REFERRED)
				{
					ContactReferred = true;
				}

			else if (JIO.ResultType == ELEM_NUTRITION_COMMENT)
				{
					// Nutrition comment: same overwrite rule.
					NutritionComment = new StrSimple(JIO).StringValue;
				}
			else if (JIO.ResultType == ELEM_NUTRITION && new KlassSimple(JIO).KlassIdValue == RESULT_NUTRITION_NO_COMMENTS)
				{
					NutritionNoComments = true;
				}
			else if (JIO.ResultType == ELEM_NUTRITION && new KlassSimple(JIO).KlassIdValue == RESULT_NUTRITION_ADDITION_MME)
				{
					NutritionAdditionMme = true;
				}
			else if (JIO.ResultType == ELEM_NUTRITION && new KlassSimple(JIO).KlassIdValue == RESULT_NUTRITION_ONLY_MME)
				{
					NutritionOnlyMme = true;
				}
			else if (JIO.ResultType == ELEM_NUTRITION && new KlassSimple(JIO).KlassIdValue == RESULT_NUTRITION_FEEDING_TECHNIQUE)
				{
					NutritionFeedingTechnique = true;
				}
			else if (JIO.ResultType == ELEM_NUTRITION && new KlassSimple(JIO).KlassIdValue == RESULT_NUTRITION_MEAL_FREQUENCY)
				{
					NutritionMealFrequency = true;
				}
			else if (JIO.ResultType == ELEM_NUTRITION && new KlassSimple(JIO).KlassIdValue == RESULT_NUTRITION_REGURGITATION)
				{
					NutritionRegurgigation = true;
				}
			else if (JIO.ResultType == ELEM_NUTRITION && new KlassSimple(JIO).KlassIdValue == RESULT_NUTRITION_OTHER)
				{
					NutritionOther = true;
				}
			else if (JIO.ResultType == ELEM_NUTRITION && new KlassSimple(JIO).KlassIdValue == RESULT_NUTRITION_REFERRED)
				{
					NutritionReferred = true;
				}
		}
			// Cleared after loading, so calling getJournalInterventionResults right after a load
			// returns an empty array until hasChanges is set again.
			hasChanges = false;
		}
		#endregion
	}
}
