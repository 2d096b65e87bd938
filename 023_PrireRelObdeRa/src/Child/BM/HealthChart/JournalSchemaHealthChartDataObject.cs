/*
 * Holds one health chart as typed properties and converts it to and from a tree of journal result
 * objects. getJournalInterventionResults walks the properties in a fixed order and builds one root
 * result stamped with RESULT_TYPE, whose SubResults each carry one of the element codes declared
 * below. setFromResult walks the SubResults of the first root it is given and routes each one by
 * its ResultType code back into the matching property. Unset values (null or NullableBoolean.Null)
 * are left out when writing. The two header properties must be assigned before the documented-date
 * and documented-by getters are read.
 */
using System;

using System.Collections;
using System.Data.SqlClient;
using NullableTypes;
using PrireRel;


using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;
using System.Collections.Generic;


namespace PrireRel.ObdeRa.Child.BM.HealthChart
{
	/// <summary>
	/// Health chart
	/// </summary>
	public class JournalSchemaHealthChartDataObject: JournalSchemaDataObject
	{
	    #region RESULT_TYPE
	    /// <summary>
	    /// Root code of the schema: getJournalInterventionResults puts it on the root result and
	    /// GetResultType returns it. Every element and klass code in this class starts with this
	    /// same string.
	    /// </summary>
	    const string RESULT_TYPE = "TMSAD";
	    
	    #endregion		
		#region Constructor
		/// <summary>
		/// Does nothing, so each value starts from its declaration. Nullable properties and strings
		/// start null, NullableBoolean and NullableDateTime fields start as their Null value, the
		/// two lists start empty, and the five plain bool flags start false.
		/// </summary>
		public JournalSchemaHealthChartDataObject()
		{
		}

		/// <summary>
		/// Lets the base type ask for this schema's code. It returns the same constant that
		/// getJournalInterventionResults writes as the root ResultType, so both places change
		/// together if RESULT_TYPE changes.
		/// </summary>
		protected override string GetResultType()
		{
			return RESULT_TYPE;
		}

		/// <summary>
		/// Both header fields start null and stay null until a caller assigns them. While either
		/// one is null, the two getters that read it throw instead of returning a default.
		/// </summary>
		private PrireRel.Journal.JournalSchemaDataHeaderObject _HeaderCreated = null;
		private PrireRel.Journal.JournalSchemaDataHeaderObject _HeaderLastChanged = null;

		/// <summary>
		/// Plain pass-through with no check. Assigning null is allowed, but after that
		/// CreateDocumented and CreateDocumentedBy throw until a header is set again.
		/// </summary>
		public PrireRel.Journal.JournalSchemaDataHeaderObject HeaderCreated 
		{
			get
			{
				return this._HeaderCreated;
			}
			set
			{
				this._HeaderCreated = value;
			}
		}

		/// <summary>
		/// Same as HeaderCreated, but it feeds ChangeDocumented and ChangeDocumentedBy. The two
		/// headers are independent, so one getter pair can work while the other throws.
		/// </summary>
		public PrireRel.Journal.JournalSchemaDataHeaderObject HeaderLastChanged
		{
			get
			{
				return this._HeaderLastChanged;
			}
			set
			{
				this._HeaderLastChanged = value;
			}
		}
	
		/// <summary>
		/// Fixed title with no setter. Besides display use, it is the opening text of the exception
		/// messages raised by the four header getters below.
		/// </summary>
		public string SchemaTitel 
		{
			get
			{
				return "Helbredsskema";
			}
		}

		/// <summary>
		/// Returns the DocumentedDate of the created header. With no header it throws a plain
		/// System.Exception rather than returning a default date, so callers must either assign
		/// HeaderCreated first or catch the exception.
		/// </summary>
		public DateTime CreateDocumented 
		{
			get
			{
				if (HeaderCreated == null)
				{
					throw new Exception(SchemaTitel + " schema selected does not have a header associated.");
				}
				return HeaderCreated.DocumentedDate;
			}
		}

		/// <summary>
		/// Mirrors CreateDocumented for the last-changed header. It throws the same kind of
		/// exception when HeaderLastChanged is null.
		/// </summary>
		public DateTime ChangeDocumented 
		{
			get
			{
				if (HeaderLastChanged == null)
				{
					throw new Exception(SchemaTitel + " schema selected does not have a header associated.");
				}
				return HeaderLastChanged.DocumentedDate;
			}
		}

		/// <summary>
		/// Turns the header's DocumentedBy value into text through ToString, so the result is
		/// whatever text that type gives. It throws the same header-missing exception when
		/// HeaderCreated is null.
		/// </summary>
		public string CreateDocumentedBy 
		{
			get
			{
				if (HeaderCreated == null)
				{
					throw new Exception(SchemaTitel + " schema selected does not ahve a header associated.");
				}
				return HeaderCreated.DocumentedBy.ToString();
			}
		}

		/// <summary>
		/// Text form of DocumentedBy from the last-changed header. It follows the same null rule as
		/// ChangeDocumented.
		/// </summary>
		public string ChangeDocumentedBy 
		{
			get
			{
				if (HeaderLastChanged == null)
				{
					throw new Exception(SchemaTitel + " schema selected does not ahve a header associated.");
				}
				return HeaderLastChanged.DocumentedBy.ToString(); 
			}
		}

		#endregion
		#region DisabilitiesAndMalformationsChild

		#region ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_ZERO
		/// <summary>
		/// First of a code pair: this one tags the yes/no answer and the next one tags its remark.
		/// getJournalInterventionResults writes the remark only when the answer is true.
		/// setFromResult accepts either code on its own, so it can fill a remark even if the answer
		/// is missing or false. Example: with true and reason "r", two sub-results go out (001,
		/// then 002); with false, only 001; with null, neither.
		/// </summary>
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_ZERO =  "TMSADA001";
		/// <summary>
		/// Remark code paired with the one above. setFromResult reads it back into
		/// DisabilitiesAndMalformationReasonChildZero through StrSimple.StringValue.
		/// </summary>
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_ZERO_REMARKS = "TMSADA002";


		/// <summary>
		/// Disabilities and malformation child at 0 year
		/// </summary>
		public bool? 	DisabilitiesAndMalformationChildZero {get;set;}

		/// <summary>
		/// Remarks for disabilities and malformation child at 0 year.
		/// </summary>
		public string 	DisabilitiesAndMalformationReasonChildZero {get;set;}

		#endregion

		#region ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_FIVE
		/// <summary>
		/// Answer code for the child-at-five pair. Its block is the second one
		/// getJournalInterventionResults writes, after the at-zero pair, and setFromResult puts it
		/// back into DisabilitiesAndMalformationChildFive.
		/// </summary>
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_FIVE = "TMSADA013";

		/// <summary>
		/// Remark code for the child-at-five pair. It is written only when
		/// DisabilitiesAndMalformationChildFive is true.
		/// </summary>
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_FIVE_REMARKS = "TMSADA014";


		/// <summary>
		/// Disabilities and malformations child at 5 year
		/// </summary>
		public bool? 	DisabilitiesAndMalformationChildFive{get;set;}

		/// <summary>
		/// Remarks for disabilities and malformation child at 5 year.
		/// </summary>
		public string DisabilitiesAndMalformationReasonChildFive {get;set;}

		#endregion

		#region ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_PRESCHOOL
		/// <summary>
		/// Answer code for the child preschool pair. It is written third among the child disability
		/// codes and follows the same null and true rules as the at-zero pair.
		/// </summary>
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_PRESCHOOL = "TMSADA015";

		const string ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_PRESCHOOL_REMARKS = "TMSADA016";


		/// <summary>
		/// Disabilities and malformations child preschool
		/// </summary>
		public bool? 	DisabilitiesAndMalformationChildPreSchool{get;set;}

		/// <summary>
		/// Remarks for disabilities and malformations child preschool.
		/// </summary>
		public string 	DisabilitiesAndMalformationReasonChildPreSchool {get;set;}

		#endregion

		#region ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_POSTSCHOOL
		/// <summary>
		/// Answer code for the child postschool pair. With its remark code it closes the child
		/// block; the mother block is written right after it.
		/// </summary>
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_POSTSCHOOL = "TMSADA017";

		const string ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_POSTSCHOOL_REMARKS = "TMSADA018";


		/// <summary>
		/// Disabilities and malformations child postschool
		/// </summary>
		public bool?	DisabilitiesAndMalformationChildPostSchool {get;set;}

		/// <summary>
		/// Remarks for disabilities and malformations child postschool.
		/// </summary>
		public string 	DisabilitiesAndMalformationReasonChildPostSchool {get;set;}

		#endregion



		#endregion
		#region DisabilitiesAndMalformationsMother

		#region ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_ZERO
		/// <summary>
		/// Mother pairs use the same answer-then-remark pattern as the child pairs, covering the
		/// same four stages, with codes 019 to 026. Each answer code maps back to the matching
		/// DisabilitiesAndMalformationMother property in setFromResult.
		/// </summary>
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_ZERO =  "TMSADA019";
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_ZERO_REMARKS = "TMSADA020";


		/// <summary>
		/// Disabilities and malformations mother at 0 year
		/// </summary>
		public bool? DisabilitiesAndMalformationMotherZero {get;set;}

		/// <summary>
		/// Remarks for disabilities and malformations mother at 0 year.
		/// </summary>
		public string DisabilitiesAndMalformationReasonMotherZero {get;set;}

		#endregion

		#region ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_FIVE
		/// <summary>
		/// Answer code for the mother-at-five pair. Its remark code follows it and is written only
		/// when the answer is true.
		/// </summary>
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_FIVE = "TMSADA021";

		const string ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_FIVE_REMARKS = "TMSADA022";


		/// <summary>
		/// Disabilities and malformations mother at 5 year
		/// </summary>
		public bool? DisabilitiesAndMalformationMotherFive {get;set;}

		/// <summary>
		/// Remarks for disabilities and malformation mother at 5 year.
		/// </summary>
		public string DisabilitiesAndMalformationReasonMotherFive {get;set;}

		#endregion

		#region ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_PRESCHOOL
		/// <summary>
		/// Answer code for the mother preschool pair. A null answer means neither this code nor its
		/// remark is written.
		/// </summary>
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_PRESCHOOL = "TMSADA023";

		const string ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_PRESCHOOL_REMARKS = "TMSADA024";


		/// <summary>
		/// Disabilities and malformations mother preschool
		/// </summary>
		public bool? DisabilitiesAndMalformationMotherPreSchool {get;set;}

		/// <summary>
		/// Remarks for disabilities and malformations mother preschool.
		/// </summary>
		public string 	DisabilitiesAndMalformationReasonMotherPreSchool {get;set;}

		#endregion

		#region ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_POSTSCHOOL
		/// <summary>
		/// Answer code for the mother postschool pair, the last one in the mother block.
		/// </summary>
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_POSTSCHOOL = "TMSADA025";

		const string ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_POSTSCHOOL_REMARKS = "TMSADA026";


		/// <summary>
		/// Disabilities and malformations mother postschool
		/// </summary>
		public bool? DisabilitiesAndMalformationMotherPostSchool {get;set;}

		/// <summary>
		/// Remarks for disabilities and malformations mother postschool.
		/// </summary>
		public string 	DisabilitiesAndMalformationReasonMotherPostSchool {get;set;}

		#endregion



		#endregion
		#region DisabilitiesAndMalformationsFather

		#region ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_ZERO
		/// <summary>
		/// Father pairs use codes 027 to 034 and follow the same write and read rules as the child
		/// and mother pairs. They are written after all mother pairs.
		/// </summary>
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_ZERO =  "TMSADA027";
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_ZERO_REMARKS = "TMSADA028";


		/// <summary>
		/// Disabilities and malformations father at 0 year
		/// </summary>
		public bool? DisabilitiesAndMalformationFatherZero {get;set;}

		/// <summary>
		/// Remarks for disabilities and malformations father at 0 year.
		/// </summary>
		public string DisabilitiesAndMalformationReasonFatherZero {get;set;}

		#endregion

		#region ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_FIVE
		/// <summary>
		/// Answer code for the father-at-five pair. Its remark code is written only when the answer
		/// is true.
		/// </summary>
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_FIVE = "TMSADA029";

		const string ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_FIVE_REMARKS = "TMSADA030";


		/// <summary>
		/// Disabilities and malformations father at 5 year
		/// </summary>
		public bool? DisabilitiesAndMalformationFatherFive {get;set;}

		/// <summary>
		/// Remarks for disabilities and malformation father at 5 year.
		/// </summary>
		public string DisabilitiesAndMalformationReasonFatherFive {get;set;}

		#endregion

		#region ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_PRESCHOOL
		/// <summary>
		/// Answer code for the father preschool pair. It is read back into
		/// DisabilitiesAndMalformationFatherPreSchool.
		/// </summary>
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_PRESCHOOL = "TMSADA031";

		const string ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_PRESCHOOL_REMARKS = "TMSADA032";


		/// <summary>
		/// Disabilities and malformations father preschool
		/// </summary>
		public bool? DisabilitiesAndMalformationFatherPreSchool {get;set;}

		/// <summary>
		/// Remarks for disabilities and malformations father preschool.
		/// </summary>
		public string 	DisabilitiesAndMalformationReasonFatherPreSchool {get;set;}

		#endregion

		#region ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_POSTSCHOOL
		/// <summary>
		/// Answer code for the father postschool pair, the last one in the father block.
		/// </summary>
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_POSTSCHOOL = "TMSADA033";

		const string ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_POSTSCHOOL_REMARKS = "TMSADA034";


		/// <summary>
		/// Disabilities and malformations father postschool
		/// </summary>
		public bool? DisabilitiesAndMalformationFatherPostSchool {get;set;}

		/// <summary>
		/// Remarks for disabilities and malformations father postschool.
		/// </summary>
		public string 	DisabilitiesAndMalformationReasonFatherPostSchool {get;set;}

		#endregion



		#endregion
		#region DisabilitiesAndMalformationsSiblings

		#region ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_ZERO
		/// <summary>
		/// Sibling pairs use codes 035 to 042 and close the disability section of
		/// getJournalInterventionResults. The allergy pairs are written right after them.
		/// </summary>
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_ZERO =  "TMSADA035";
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_ZERO_REMARKS = "TMSADA036";


		/// <summary>
		/// Disabilities and malformations siblings at 0 year
		/// </summary>
		public bool? DisabilitiesAndMalformationSiblingsZero {get;set;}

		/// <summary>
		/// Remarks for disabilities and malformations siblings at 0 year.
		/// </summary>
		public string DisabilitiesAndMalformationReasonSiblingsZero {get;set;}

		#endregion

		#region ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_FIVE
		/// <summary>
		/// Answer code for the siblings-at-five pair. It is read back into
		/// DisabilitiesAndMalformationSiblingsFive.
		/// </summary>
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_FIVE = "TMSADA037";

		const string ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_FIVE_REMARKS = "TMSADA038";


		/// <summary>
		/// Disabilities and malformations siblings at 5 year
		/// </summary>
		public bool? DisabilitiesAndMalformationSiblingsFive {get;set;}

		/// <summary>
		/// Remarks for disabilities and malformation siblings at 5 year.
		/// </summary>
		public string DisabilitiesAndMalformationReasonSiblingsFive {get;set;}

		#endregion

		#region ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_PRESCHOOL
		/// <summary>
		/// Answer code for the siblings preschool pair. It follows the same null and true rules as
		/// the other pairs.
		/// </summary>
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_PRESCHOOL = "TMSADA039";

		const string ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_PRESCHOOL_REMARKS = "TMSADA040";


		/// <summary>
		/// Disabilities and malformations siblings preschool
		/// </summary>
		public bool? DisabilitiesAndMalformationSiblingsPreSchool {get;set;}

		/// <summary>
		/// Remarks for disabilities and malformations siblings preschool.
		/// </summary>
		public string 	DisabilitiesAndMalformationReasonSiblingsPreSchool {get;set;}

		#endregion

		#region ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_POSTSCHOOL
		/// <summary>
		/// Answer code for the siblings postschool pair, the last of the disability codes.
		/// </summary>
		const string ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_POSTSCHOOL = "TMSADA041";

		const string ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_POSTSCHOOL_REMARKS = "TMSADA042";


		/// <summary>
		/// Disabilities and malformations siblings postschool
		/// </summary>
		public bool? DisabilitiesAndMalformationSiblingsPostSchool {get;set;}

		/// <summary>
		/// Remarks for disabilities and malformations siblings postschool.
		/// </summary>
		public string 	DisabilitiesAndMalformationReasonSiblingsPostSchool {get;set;}

		#endregion



		#endregion
		#region AllergiesChild

		#region ELEM_ALLERGIES_CHILD_ZERO
		/// <summary>
		/// Allergy pairs (043 to 074) work like the disability pairs: the description code is
		/// written only when the matching yes/no property is true, and is read back on its own
		/// without that check. They are ordered child, mother, father, siblings, and within each
		/// the stages run zero, five, preschool, postschool.
		/// </summary>
		const string ELEM_ALLERGIES_CHILD_ZERO ="TMSADA043";
		const string ELEM_ALLERGIES_CHILD_ZERO_REMARKS = "TMSADA044";


		/// <summary>
		/// Allergies child 0 year or natal time
		/// </summary>
		public bool?		AllergiesChildZero{get;set;}

		/// <summary>
		///	Remarks for allergies child 0 years or natal time
		/// </summary>
		public string AllergiesDescriptionChildZero {get;set;}

		#endregion

		#region ELEM_ALLERGIES_CHILD_FIVE
		/// <summary>
		/// Answer code for allergies of the child at five. Its description is held in
		/// AllergiesDescriptionChildFive.
		/// </summary>
		const string ELEM_ALLERGIES_CHILD_FIVE = "TMSADA045";

		const string ELEM_ALLERGIES_CHILD_FIVE_REMARKS = "TMSADA046";


		/// <summary>
		/// Allergies child 5 year
		/// </summary>
		public bool?	AllergiesChildFive {get;set;}

		/// <summary>
		///	Remarks for allergies child 5 years
		/// </summary>
		public string AllergiesDescriptionChildFive {get;set;}

		#endregion

		#region ELEM_ALLERGIES_CHILD_PRESCHOOL
		/// <summary>
		/// Answer code for allergies of the child at preschool. Its description code follows it.
		/// </summary>
		const string ELEM_ALLERGIES_CHILD_PRESCHOOL = "TMSADA047";

		const string ELEM_ALLERGIES_CHILD_PRESCHOOL_REMARKS = "TMSADA048";


		/// <summary>
		/// Allergies child preschool (4-6 year or child year 5)
		/// </summary>
		public bool? AllergiesChildPreSchool {get;set;}

		/// <summary>
		/// Remarks for allergies child preschool (4-6 year or child year 5) 
		/// </summary>
		public string AllergiesDescriptionChildPreSchool {get;set;}

		#endregion

		#region ELEM_ALLERGIES_CHILD_POSTSCHOOL
		/// <summary>
		/// Answer code for allergies of the child at postschool, the last of the child allergy
		/// codes.
		/// </summary>
		const string ELEM_ALLERGIES_CHILD_POSTSCHOOL ="TMSADA049";

		const string ELEM_ALLERGIES_CHILD_POSTSCHOOL_REMARKS = "TMSADA050";


		/// <summary>
		/// Allergies child postschool
		/// </summary>
		public bool?		AllergiesChildPostSchool {get;set;}

		/// <summary>
		/// Remarks for allergies child postschool
		/// </summary>
		public string		AllergiesDescriptionChildPostSchool {get;set;}

		#endregion



		#endregion
		#region AllergiesMother

		#region ELEM_ALLERGIES_MOTHER_ZERO
		/// <summary>
		/// Mother allergy pairs use codes 051 to 058 and are written after the child allergy pairs.
		/// </summary>
		const string ELEM_ALLERGIES_MOTHER_ZERO ="TMSADA051";
		const string ELEM_ALLERGIES_MOTHER_ZERO_REMARKS = "TMSADA052";


		/// <summary>
		/// Allergies mother 0 year or natal time
		/// </summary>
		public bool?		AllergiesMotherZero{get;set;}

		/// <summary>
		///	Remarks for allergies mother 0 years or natal time
		/// </summary>
		public string AllergiesDescriptionMotherZero {get;set;}

		#endregion

		#region ELEM_ALLERGIES_MOTHER_FIVE
		/// <summary>
		/// Answer code for allergies of the mother at five. It is read back into
		/// AllergiesMotherFive.
		/// </summary>
		const string ELEM_ALLERGIES_MOTHER_FIVE = "TMSADA053";

		const string ELEM_ALLERGIES_MOTHER_FIVE_REMARKS = "TMSADA054";


		/// <summary>
		/// Allergies mother 5 year
		/// </summary>
		public bool?	AllergiesMotherFive {get;set;}

		/// <summary>
		///	Remarks for allergies mother 5 years
		/// </summary>
		public string AllergiesDescriptionMotherFive {get;set;}

		#endregion

		#region ELEM_ALLERGIES_MOTHER_PRESCHOOL
		/// <summary>
		/// Answer code for allergies of the mother at preschool.
		/// </summary>
		const string ELEM_ALLERGIES_MOTHER_PRESCHOOL = "TMSADA055";

		const string ELEM_ALLERGIES_MOTHER_PRESCHOOL_REMARKS = "TMSADA056";


		/// <summary>
		/// Allergies mother preschool (4-6 year or mother year 5)
		/// </summary>
		public bool? AllergiesMotherPreSchool {get;set;}

		/// <summary>
		/// Remarks for allergies mother preschool (4-6 year or mother year 5) 
		/// </summary>
		public string AllergiesDescriptionMotherPreSchool {get;set;}

		#endregion

		#region ELEM_ALLERGIES_MOTHER_POSTSCHOOL
		/// <summary>
		/// Answer code for allergies of the mother at postschool, the last of the mother allergy
		/// codes.
		/// </summary>
		const string ELEM_ALLERGIES_MOTHER_POSTSCHOOL ="TMSADA057";

		const string ELEM_ALLERGIES_MOTHER_POSTSCHOOL_REMARKS = "TMSADA058";


		/// <summary>
		/// Allergies mother postschool
		/// </summary>
		public bool?		AllergiesMotherPostSchool {get;set;}

		/// <summary>
		/// Remarks for allergies mother postschool
		/// </summary>
		public string		AllergiesDescriptionMotherPostSchool {get;set;}

		#endregion



		#endregion
		#region AllergiesFather

		#region ELEM_ALLERGIES_FATHER_ZERO
		/// <summary>
		/// Father allergy pairs use codes 059 to 066 and follow the same true-only rule for
		/// descriptions.
		/// </summary>
		const string ELEM_ALLERGIES_FATHER_ZERO ="TMSADA059";
		const string ELEM_ALLERGIES_FATHER_ZERO_REMARKS = "TMSADA060";


		/// <summary>
		/// Allergies father 0 year or natal time
		/// </summary>
		public bool?		AllergiesFatherZero{get;set;}

		/// <summary>
		///	Remarks for allergies father 0 years or natal time
		/// </summary>
		public string AllergiesDescriptionFatherZero {get;set;}

		#endregion

		#region ELEM_ALLERGIES_FATHER_FIVE
		/// <summary>
		/// Answer code for allergies of the father at five.
		/// </summary>
		const string ELEM_ALLERGIES_FATHER_FIVE = "TMSADA061";

		const string ELEM_ALLERGIES_FATHER_FIVE_REMARKS = "TMSADA062";


		/// <summary>
		/// Allergies father 5 year
		/// </summary>
		public bool?	AllergiesFatherFive {get;set;}

		/// <summary>
		///	Remarks for allergies father 5 years
		/// </summary>
		public string AllergiesDescriptionFatherFive {get;set;}

		#endregion

		#region ELEM_ALLERGIES_FATHER_PRESCHOOL
		/// <summary>
		/// Answer code for allergies of the father at preschool.
		/// </summary>
		const string ELEM_ALLERGIES_FATHER_PRESCHOOL = "TMSADA063";

		const string ELEM_ALLERGIES_FATHER_PRESCHOOL_REMARKS = "TMSADA064";


		/// <summary>
		/// Allergies father preschool (4-6 year or father year 5)
		/// </summary>
		public bool? AllergiesFatherPreSchool {get;set;}

		/// <summary>
		/// Remarks for allergies father preschool (4-6 year or father year 5) 
		/// </summary>
		public string AllergiesDescriptionFatherPreSchool {get;set;}

		#endregion

		#region ELEM_ALLERGIES_FATHER_POSTSCHOOL
		/// <summary>
		/// Answer code for allergies of the father at postschool.
		/// </summary>
		const string ELEM_ALLERGIES_FATHER_POSTSCHOOL ="TMSADA065";

		const string ELEM_ALLERGIES_FATHER_POSTSCHOOL_REMARKS = "TMSADA066";


		/// <summary>
		/// Allergies father postschool
		/// </summary>
		public bool?		AllergiesFatherPostSchool {get;set;}

		/// <summary>
		/// Remarks for allergies father postschool
		/// </summary>
		public string		AllergiesDescriptionFatherPostSchool {get;set;}

		#endregion



		#endregion
		#region AllergiesSiblings

		#region ELEM_ALLERGIES_SIBLINGS_ZERO
		/// <summary>
		/// Sibling allergy pairs use codes 067 to 074 and are the last yes/no-with-remark pairs
		/// written before the illness entries.
		/// </summary>
		const string ELEM_ALLERGIES_SIBLINGS_ZERO ="TMSADA067";
		const string ELEM_ALLERGIES_SIBLINGS_ZERO_REMARKS = "TMSADA068";


		/// <summary>
		/// Allergies siblings 0 year or natal time
		/// </summary>
		public bool?		AllergiesSiblingsZero{get;set;}

		/// <summary>
		///	Remarks for allergies siblings 0 years or natal time
		/// </summary>
		public string AllergiesDescriptionSiblingsZero {get;set;}

		#endregion

		#region ELEM_ALLERGIES_SIBLINGS_FIVE
		/// <summary>
		/// Answer code for allergies of siblings at five.
		/// </summary>
		const string ELEM_ALLERGIES_SIBLINGS_FIVE = "TMSADA069";

		const string ELEM_ALLERGIES_SIBLINGS_FIVE_REMARKS = "TMSADA070";


		/// <summary>
		/// Allergies siblings 5 year
		/// </summary>
		public bool?	AllergiesSiblingsFive {get;set;}

		/// <summary>
		///	Remarks for allergies siblings 5 years
		/// </summary>
		public string AllergiesDescriptionSiblingsFive {get;set;}

		#endregion

		#region ELEM_ALLERGIES_SIBLINGS_PRESCHOOL
		/// <summary>
		/// Answer code for allergies of siblings at preschool.
		/// </summary>
		const string ELEM_ALLERGIES_SIBLINGS_PRESCHOOL = "TMSADA071";

		const string ELEM_ALLERGIES_SIBLINGS_PRESCHOOL_REMARKS = "TMSADA072";


		/// <summary>
		/// Allergies siblings preschool (4-6 year or siblings year 5)
		/// </summary>
		public bool? AllergiesSiblingsPreSchool {get;set;}

		/// <summary>
		/// Remarks for allergies siblings preschool (4-6 year or siblings year 5) 
		/// </summary>
		public string AllergiesDescriptionSiblingsPreSchool {get;set;}

		#endregion

		#region ELEM_ALLERGIES_SIBLINGS_POSTSCHOOL
		/// <summary>
		/// Answer code for allergies of siblings at postschool, the last allergy code.
		/// </summary>
		const string ELEM_ALLERGIES_SIBLINGS_POSTSCHOOL ="TMSADA073";

		const string ELEM_ALLERGIES_SIBLINGS_POSTSCHOOL_REMARKS = "TMSADA074";


		/// <summary>
		/// Allergies siblings postschool
		/// </summary>
		public bool?		AllergiesSiblingsPostSchool {get;set;}

		/// <summary>
		/// Remarks for allergies siblings postschool
		/// </summary>
		public string		AllergiesDescriptionSiblingsPostSchool {get;set;}

		#endregion



		#endregion
		#region EGENBEHANDLING
		/// <summary>
		/// Unlike most codes here, this pair is public. It uses the same rule as the remark pairs,
		/// so the description is written only when ChildMedicine is true. On read, the yes/no value
		/// is parsed inside a try block that discards any exception.
		/// </summary>
		public const string ELEM_CHILD_MEDICINE =  "TMSADA075";
		public const string ELEM_CHILD_MEDICINE_DESCRIPTION = "TMSADA076";

		/// <summary>
		/// Null means unanswered, and then neither code is written. After a failed read in
		/// setFromResult this keeps whatever value it held before.
		/// </summary>
		public bool? ChildMedicine {get;set;}
		/// <summary>
		/// Written only when ChildMedicine is true, but on read it is filled whenever its code is
		/// present.
		/// </summary>
		public string ChildMedicineDescription {get;set;}
		#endregion


		#region Sygehusophold

		/// <summary>
		/// Three hospital-stay flags with no remark codes. getJournalInterventionResults writes all
		/// three on every call, whatever their values.
		/// </summary>
		public const string ELEM_HOSIPITALIZED_MATERNITY_HALL = "TMSADA077";
		public const string ELEM_HOSIPITALIZED_NEONATAL = "TMSADA078";
		public const string ELEM_HOSIPITALIZED_WITHIN_TWO_WEEKS = "TMSADA079";

		/// <summary>
		/// Plain bool, not nullable: an unanswered flag is false and is written as false, so on
		/// read a stored false and a never-set value look the same.
		/// </summary>
		public bool HospitalizedMaternityHall {get;set;}
		public bool HospitalizedNeonatal {get;set;}
		public bool HospitalizedWithinTwoWeeks {get;set;}

		#region Screenings (TMSADA080/TMSADA081)

		/// <summary>
		/// Screening codes work like the hospital-stay flags: both are written on every call, with
		/// no remark code.
		/// </summary>
		public const string ELEM_MEDICAL_EXAMINATION_PKU = "TMSADA080";
		public const string ELEM_MEDICAL_EXAMINATION_HEARING = "TMSADA081";

		/// <summary>
		/// Plain bool, so an unanswered screening is written as false.
		/// </summary>
		public bool MedicalExaminationPKU {get;set;}
		public bool MedicalExaminationHearing {get;set;}

		#endregion

		#region MedicalExaminationFollowPrograms (TMSADA082/TMSADA083/TMSADA084/TMSADA085/TMSADA086/TMSADA087)

		/// <summary>
		/// Follow-program pairs reverse the remark rule: the description is written when the answer
		/// is false, not when it is true. Example: MedicalExaminationFollowProgramZero = false with
		/// description "d" writes 082 and then 083; true writes only 082; null writes neither.
		/// </summary>
		public const string ELEM_MEDICAL_EXAMINATION_FOLLOW_PROGRAM_ZERO = "TMSADA082";
		public const string ELEM_MEDICAL_EXAMINATION_FOLLOW_PROGRAM_DESCRIPTION_ZERO = "TMSADA083";

		/// <summary>
		/// Pair for the five stage, under the same false-only description rule.
		/// </summary>
		public const string ELEM_MEDICAL_EXAMINATION_FOLLOW_PROGRAM_FIVE = "TMSADA084";
		public const string ELEM_MEDICAL_EXAMINATION_FOLLOW_PROGRAM_DESCRIPTION_FIVE = "TMSADA085";

		/// <summary>
		/// Pair for the twelve stage, the last follow-program pair written.
		/// </summary>
		public const string ELEM_MEDICAL_EXAMINATION_FOLLOW_PROGRAM_TWELVE = "TMSADA086";
		public const string ELEM_MEDICAL_EXAMINATION_FOLLOW_PROGRAM_DESCRIPTION_TWELVE = "TMSADA087";

		/// <summary>
		/// Null means unanswered and suppresses both codes of the pair. On read, each code fills
		/// its property on its own.
		/// </summary>
		public bool? MedicalExaminationFollowProgramZero {get;set;}
		public string MedicalExaminationFollowProgramDescriptionZero {get;set;}

		public bool? MedicalExaminationFollowProgramFive {get;set;}
		public string MedicalExaminationFollowProgramDescriptionFive {get;set;}

		public bool? MedicalExaminationFollowProgramTwelve {get;set;}
		public string MedicalExaminationFollowProgramDescriptionTwelve {get;set;}

		#endregion

		#endregion


		#region Medical examination
		
		/// <summary>
		/// Examination results start as NullableBoolean.Null. Only values that are not Null are
		/// written, so Null means "not recorded" and is never sent.
		/// </summary>
		private NullableBoolean _medicalExaminations1week = NullableBoolean.Null;
		private NullableBoolean _medicalExaminations5weeks = NullableBoolean.Null;
		private NullableBoolean _medicalExaminations5months = NullableBoolean.Null;
		private NullableBoolean _medicalExaminations12months = NullableBoolean.Null;

		private NullableBoolean _medicalExaminations2years = NullableBoolean.Null;
		private NullableBoolean _medicalExaminations3years = NullableBoolean.Null;

		private NullableBoolean _medicalExaminations4years = NullableBoolean.Null;
		private NullableBoolean _medicalExaminations5years = NullableBoolean.Null;

		private NullableBoolean _medicalExaminationsMother8WeeksAfterBirth = NullableBoolean.Null;

		/// <summary>
		/// Klass codes for the examinations. All nine examinations are written under the single
		/// element code ELEM_MEDICAL_EXAMINATIONS, and this klass id inside each sub-result is the
		/// only thing setFromResult uses to pick the property it goes back into.
		/// </summary>
		private const string RESULT_MEDICAL_EXAMINATION_1_WEEK = "TMSADB001A";
		private const string RESULT_MEDICAL_EXAMINATION_5_WEEKS = "TMSADB001B";
		private const string RESULT_MEDICAL_EXAMINATION_5_MONTHS = "TMSADB001C";
		private const string RESULT_MEDICAL_EXAMINATION_12_MONTHS = "TMSADB001D";

		private const string RESULT_MEDICAL_EXAMINATION_2_YEARS = "TMSADB001E";
		private const string RESULT_MEDICAL_EXAMINATION_3_YEARS = "TMSADB001F";

		private const string RESULT_MEDICAL_EXAMINATION_4_YEARS = "TMSADB001G";
		private const string RESULT_MEDICAL_EXAMINATION_5_YEARS = "TMSADB001H";

		/// <summary>
		/// Klass code for the mother's examination. It shares the examinations element code with
		/// the eight child checks.
		/// </summary>
		private const string RESULT_MEDICAL_EXAMINATION_MOTHER = "TMSADB001I";

		/// <summary>
		/// These properties are declared in a different order from their fields. The order in which
		/// they are written is set by getJournalInterventionResults (1 week first, mother last),
		/// not by this order.
		/// </summary>
		public NullableBoolean MedicalExaminations12months 
		{
			set {_medicalExaminations12months = value; }
			get {return _medicalExaminations12months; }
		}
		public NullableBoolean MedicalExaminations1week 
		{
			set {_medicalExaminations1week = value; }
			get {return _medicalExaminations1week; }
		}
		public NullableBoolean MedicalExaminations2years 
		{
			set {_medicalExaminations2years = value; }
			get {return _medicalExaminations2years; }
		}
		public NullableBoolean MedicalExaminations3years 
		{
			set {_medicalExaminations3years = value; }
			get {return _medicalExaminations3years; }
		}
		public NullableBoolean MedicalExaminations4years 
		{
			set {_medicalExaminations4years = value; }
			get {return _medicalExaminations4years; }
		}
		public NullableBoolean MedicalExaminations5months 
		{
			set {_medicalExaminations5months = value; }
			get {return _medicalExaminations5months; }
		}
		public NullableBoolean MedicalExaminations5weeks 
		{
			set {_medicalExaminations5weeks = value; }
			get {return _medicalExaminations5weeks; }
		}
		public NullableBoolean MedicalExaminations5years 
		{
			set {_medicalExaminations5years = value; }
			get {return _medicalExaminations5years; }
		}
		/// <summary>
		/// Written last among the examinations, with RESULT_MEDICAL_EXAMINATION_MOTHER as its klass
		/// id.
		/// </summary>
		public NullableBoolean MedicalExaminationsMother8WeeksAfterBirth 
		{
			set {_medicalExaminationsMother8WeeksAfterBirth = value; }
			get {return _medicalExaminationsMother8WeeksAfterBirth; }
		}

		/// <summary>
		/// Free-text note. It is written only when it is not null, so an empty string is still
		/// written while null is left out.
		/// </summary>
		public string Note {set; get;}

		#endregion
		#region VACCINATIONS
		/// <summary>
		/// Public klass codes for the vaccinations, all written under ELEM_VACCINATIONS. Codes A to
		/// F map to Vaccinations1 to Vaccinations6, and codes G to J map to the properties named
		/// after those codes.
		/// </summary>
		public const string RESULT_VACCINATION_TMSADB002A = "TMSADB002A";
		public const string RESULT_VACCINATION_TMSADB002B = "TMSADB002B";
		public const string RESULT_VACCINATION_TMSADB002C = "TMSADB002C";
		public const string RESULT_VACCINATION_TMSADB002D = "TMSADB002D";
		public const string RESULT_VACCINATION_TMSADB002E = "TMSADB002E";
		public const string RESULT_VACCINATION_TMSADB002F = "TMSADB002F";
		public const string RESULT_VACCINATION_TMSADB002G = "TMSADB002G";
		public const string RESULT_VACCINATION_TMSADB002H = "TMSADB002H";
		public const string RESULT_VACCINATION_TMSADB002I = "TMSADB002I";
		public const string RESULT_VACCINATION_TMSADB002J = "TMSADB002J";

		/// <summary>
		/// Backing fields for Vaccinations1 to Vaccinations6. They start as Null, which keeps them
		/// out of the written results.
		/// </summary>
		private NullableBoolean _vaccinations1 = NullableBoolean.Null;
		private NullableBoolean _vaccinations2 = NullableBoolean.Null;
		private NullableBoolean _vaccinations3 = NullableBoolean.Null;
		private NullableBoolean _vaccinations4 = NullableBoolean.Null;
		private NullableBoolean _vaccinations5 = NullableBoolean.Null;
		private NullableBoolean _vaccinations6 = NullableBoolean.Null;
		
		/// <summary>
		/// Backing fields for the four vaccinations named after their klass codes. They follow the
		/// same Null rule as the six above.
		/// </summary>
		private NullableBoolean _vaccinationsTMSADB002G = NullableBoolean.Null;
		private NullableBoolean _vaccinationsTMSADB002H = NullableBoolean.Null;
		private NullableBoolean _vaccinationsTMSADB002I = NullableBoolean.Null;
		private NullableBoolean _vaccinationsTMSADB002J = NullableBoolean.Null;

		/// <summary>
		/// Paired with RESULT_VACCINATION_TMSADB002A in both directions; Vaccinations2 to
		/// Vaccinations6 pair with B to F in the same way.
		/// </summary>
		public NullableBoolean Vaccinations1 
		{
			set {_vaccinations1 = value; }
			get {return _vaccinations1; }
		}

		public NullableBoolean Vaccinations2 
		{
			set {_vaccinations2 = value; }
			get {return _vaccinations2; }
		}
		public NullableBoolean Vaccinations3 
		{
			set {_vaccinations3 = value; }
			get {return _vaccinations3; }
		}
		public NullableBoolean Vaccinations4 
		{
			set {_vaccinations4 = value; }
			get {return _vaccinations4; }
		}
		public NullableBoolean Vaccinations5 
		{
			set {_vaccinations5 = value; }
			get {return _vaccinations5; }
		}
		public NullableBoolean Vaccinations6 
		{
			set {_vaccinations6 = value; }
			get {return _vaccinations6; }
		}
		public NullableBoolean VaccinationsTMSADB002G 
		{
			set {_vaccinationsTMSADB002G = value; }
			get {return _vaccinationsTMSADB002G; }
		}
		public NullableBoolean VaccinationsTMSADB002H 
		{
			set {_vaccinationsTMSADB002H = value; }
			get {return _vaccinationsTMSADB002H; }
		}
		public NullableBoolean VaccinationsTMSADB002I 
		{
			set {_vaccinationsTMSADB002I = value; }
			get {return _vaccinationsTMSADB002I; }
		}
		public NullableBoolean VaccinationsTMSADB002J 
		{
			set {_vaccinationsTMSADB002J = value; }
			get {return _vaccinationsTMSADB002J; }
		}
		
		/// <summary>
		/// Written on every call, even when null, unlike Note, which is skipped when null.
		/// </summary>
		public string VaccinationsOthers {set; get;}

		#region Vaccinations Reactions (Visit Chart Dates)
		
		/// <summary>
		/// Reaction dates start as Null and are written only when set, each under its own element
		/// code (009 to 012), with no klass id.
		/// </summary>
		private NullableDateTime _vaccinationsReactionsVisitChartDate1 = NullableDateTime.Null;
		private NullableDateTime _vaccinationsReactionsVisitChartDate2 = NullableDateTime.Null;
		private NullableDateTime _vaccinationsReactionsVisitChartDate3 = NullableDateTime.Null;
		private NullableDateTime _vaccinationsReactionsVisitChartDate4 = NullableDateTime.Null;

		/// <summary>
		/// Paired with ELEM_VACCINATIONS_REACTIONDATE_1. setFromResult wraps the date it reads in a
		/// new NullableDateTime before storing it here.
		/// </summary>
		public NullableDateTime VaccinationsReactionsVisitChartDate1
		{
			set {_vaccinationsReactionsVisitChartDate1 = value; }
			get {return _vaccinationsReactionsVisitChartDate1; }
		}

		public NullableDateTime VaccinationsReactionsVisitChartDate2
		{
			set {_vaccinationsReactionsVisitChartDate2 = value; }
			get {return _vaccinationsReactionsVisitChartDate2; }
		}
		public NullableDateTime VaccinationsReactionsVisitChartDate3
		{
			set {_vaccinationsReactionsVisitChartDate3 = value; }
			get {return _vaccinationsReactionsVisitChartDate3; }
		}
		public NullableDateTime VaccinationsReactionsVisitChartDate4
		{
			set {_vaccinationsReactionsVisitChartDate4 = value; }
			get {return _vaccinationsReactionsVisitChartDate4; }
		}
		#endregion

		#endregion

		#region Hospitalisations
		/// <summary>
		/// Only the diagnose text and the start date survive a round trip. When writing,
		/// getJournalInterventionResults fills in an inactive flag, an empty code id and type 0,
		/// and setFromResult reads back only these two properties.
		/// </summary>
		public class HospitalisationWrapper
		{
			public string Diagnose {get;set;}
			public DateTime HospitalisationDate {get;set;}
		}

		/// <summary>
		/// Untyped list. getJournalInterventionResults casts each item to HospitalisationWrapper in
		/// its foreach, so an item of any other type raises InvalidCastException and a null list
		/// raises NullReferenceException.
		/// </summary>
		private ArrayList _hospitalisations = new ArrayList();
		/// <summary>
		/// The setter replaces the whole list. setFromResult adds to whatever list is held here, so
		/// entries already present are kept.
		/// </summary>
		public ArrayList Hospitalisations
		{
			set { _hospitalisations = value;}
			get { return _hospitalisations;}
		}
		#endregion

		#region Illnesses


		/// <summary>
		/// Illness wrapper, present all necessary properties to mediate interaction.
		/// </summary>
		public class IllnessWrapper
		{
			/// <summary>
			/// Description of illness.
			/// </summary>
			public string Description {get;set;}

			/// <summary>
			/// Date where illness got diagnosed.
			/// </summary>
			public DateTime DiagnoseDate {get;set;}

		}

		/// <summary>
		/// Same rules as the hospitalisation list: items must be IllnessWrapper and the list must
		/// not be null when results are built. setFromResult appends to it without clearing it
		/// first.
		/// </summary>
		private ArrayList _illnesses = new ArrayList();

		/// <summary>
		/// List of illnesses.
		/// </summary>
		public ArrayList Illnesses
		{
			set { _illnesses = value;}
			get { return _illnesses;}
		}
		#endregion

		#region ELEM_ILLNESS
		/// <summary>
		/// Used once per illness entry, so this code can appear many times in one result. Each
		/// occurrence read back adds one more IllnessWrapper.
		/// </summary>
		const string ELEM_ILLNESS = "TMSADA003";

		#endregion


		#region ELEM_MEDICAL_EXAMINATIONS
		/// <summary>
		/// Shared element code for all nine examinations. The klass id, not this code, tells them
		/// apart.
		/// </summary>
		const string ELEM_MEDICAL_EXAMINATIONS = "TMSADA004";

		#endregion

		#region ELEM_NOTE
		/// <summary>
		/// Element code for the free-text Note.
		/// </summary>
		const string ELEM_NOTE = "TMSADA005";

		#endregion

		#region ELEM_HOSPITALISATION
		/// <summary>
		/// Used once per hospitalisation entry, so it can repeat. Each occurrence read back appends
		/// one HospitalisationWrapper.
		/// </summary>
		const string ELEM_HOSPITALISATION = "TMSADA006";

		#endregion

		#region ELEM_VACCINATIONS
		/// <summary>
		/// Shared element code for all ten vaccinations. The RESULT_VACCINATION klass ids tell them
		/// apart.
		/// </summary>
		const string ELEM_VACCINATIONS = "TMSADA007";
		
		#endregion

		#region ELEM_VACCINATIONS_OTHER
		/// <summary>
		/// Element code for VaccinationsOthers, which is written even when that text is null.
		/// </summary>
		const string ELEM_VACCINATIONS_OTHER = "TMSADA008";
		
		#endregion

		#region ELEM_VACCINATIONS_REACTION_VISIT_CHART_DATE
		/// <summary>
		/// One element code per reaction date. Unlike examinations and vaccinations, these need no
		/// klass id.
		/// </summary>
		const string ELEM_VACCINATIONS_REACTIONDATE_1 = "TMSADA009";
		const string ELEM_VACCINATIONS_REACTIONDATE_2 = "TMSADA010";
		const string ELEM_VACCINATIONS_REACTIONDATE_3 = "TMSADA011";
		const string ELEM_VACCINATIONS_REACTIONDATE_4 = "TMSADA012";
		
		#endregion
		
		

		
		
		

		/// <summary>
		/// Builds a single root result holding one sub-result for each recorded value, in this
		/// order: disability pairs, allergy pairs, illnesses, examinations, note, hospitalisations,
		/// vaccinations, other vaccinations, reaction dates, child medicine, hospital stays,
		/// screenings, follow programs. Each sub-result is produced by building the matching helper
		/// object (BinarySimple, StrSimple, DiagnoseSimple, KlassAndTristate, HospitalisationSimple
		/// or DateSimple) with an element code and taking its Result.
		/// </summary>
		public override JournalInterventionResultObject[] getJournalInterventionResults()
		{
			// The root carries RESULT_TYPE. The only values it gets are its type and a new
			// sub-result list; everything else is left as the constructor sets it.
			JournalInterventionResultObject JIRO = new JournalInterventionResultObject();
			JIRO.ResultType = RESULT_TYPE;
			// A fresh list on every call, so calling the method twice gives two independent trees
			// that share no list.
			JIRO.SubResults = new List<JournalInterventionResultObject>();
			// The null check keeps unanswered questions out. The (bool) cast that follows cannot
			// fail, because this check comes first.
			if (DisabilitiesAndMalformationChildZero != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_ZERO, (bool) DisabilitiesAndMalformationChildZero)).Result);
				// The remark is added only for a true answer. Its text is passed as it stands,
				// even when it is null.
				if ((bool)DisabilitiesAndMalformationChildZero)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_ZERO_REMARKS, DisabilitiesAndMalformationReasonChildZero)).Result);
				}
			}
			if (DisabilitiesAndMalformationChildFive != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_FIVE, (bool) DisabilitiesAndMalformationChildFive)).Result);
				if ((bool)DisabilitiesAndMalformationChildFive)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_FIVE_REMARKS, DisabilitiesAndMalformationReasonChildFive)).Result);
				}
			}
			if (DisabilitiesAndMalformationChildPreSchool != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_PRESCHOOL, (bool) DisabilitiesAndMalformationChildPreSchool)).Result);
				if ((bool)DisabilitiesAndMalformationChildPreSchool)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_PRESCHOOL_REMARKS, DisabilitiesAndMalformationReasonChildPreSchool)).Result);
				}
			}
			if (DisabilitiesAndMalformationChildPostSchool != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_POSTSCHOOL, (bool) DisabilitiesAndMalformationChildPostSchool)).Result);
				if ((bool)DisabilitiesAndMalformationChildPostSchool)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_POSTSCHOOL_REMARKS, DisabilitiesAndMalformationReasonChildPostSchool)).Result);
				}
			}
			// Mother disability pairs use the same two-step pattern as the child pairs above.
			if (DisabilitiesAndMalformationMotherZero != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_ZERO, (bool) DisabilitiesAndMalformationMotherZero)).Result);
				if ((bool)DisabilitiesAndMalformationMotherZero)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_ZERO_REMARKS, DisabilitiesAndMalformationReasonMotherZero)).Result);
				}
			}
			if (DisabilitiesAndMalformationMotherFive != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_FIVE, (bool) DisabilitiesAndMalformationMotherFive)).Result);
				if ((bool)DisabilitiesAndMalformationMotherFive)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_FIVE_REMARKS, DisabilitiesAndMalformationReasonMotherFive)).Result);
				}
			}
			if (DisabilitiesAndMalformationMotherPreSchool != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_PRESCHOOL, (bool) DisabilitiesAndMalformationMotherPreSchool)).Result);
				if ((bool)DisabilitiesAndMalformationMotherPreSchool)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_PRESCHOOL_REMARKS, DisabilitiesAndMalformationReasonMotherPreSchool)).Result);
				}
			}
			if (DisabilitiesAndMalformationMotherPostSchool != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_POSTSCHOOL, (bool) DisabilitiesAndMalformationMotherPostSchool)).Result);
				if ((bool)DisabilitiesAndMalformationMotherPostSchool)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_POSTSCHOOL_REMARKS, DisabilitiesAndMalformationReasonMotherPostSchool)).Result);
				}
			}
			// Father disability pairs, with the same pattern.
			if (DisabilitiesAndMalformationFatherZero != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_ZERO, (bool) DisabilitiesAndMalformationFatherZero)).Result);
				if ((bool)DisabilitiesAndMalformationFatherZero)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_ZERO_REMARKS, DisabilitiesAndMalformationReasonFatherZero)).Result);
				}
			}
			if (DisabilitiesAndMalformationFatherFive != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_FIVE, (bool) DisabilitiesAndMalformationFatherFive)).Result);
				if ((bool)DisabilitiesAndMalformationFatherFive)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_FIVE_REMARKS, DisabilitiesAndMalformationReasonFatherFive)).Result);
				}
			}
			if (DisabilitiesAndMalformationFatherPreSchool != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_PRESCHOOL, (bool) DisabilitiesAndMalformationFatherPreSchool)).Result);
				if ((bool)DisabilitiesAndMalformationFatherPreSchool)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_PRESCHOOL_REMARKS, DisabilitiesAndMalformationReasonFatherPreSchool)).Result);
				}
			}
			if (DisabilitiesAndMalformationFatherPostSchool != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_POSTSCHOOL, (bool) DisabilitiesAndMalformationFatherPostSchool)).Result);
				if ((bool)DisabilitiesAndMalformationFatherPostSchool)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_POSTSCHOOL_REMARKS, DisabilitiesAndMalformationReasonFatherPostSchool)).Result);
				}
			}
			// Sibling disability pairs, the last of the disability blocks.
			if (DisabilitiesAndMalformationSiblingsZero != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_ZERO, (bool) DisabilitiesAndMalformationSiblingsZero)).Result);
				if ((bool)DisabilitiesAndMalformationSiblingsZero)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_ZERO_REMARKS, DisabilitiesAndMalformationReasonSiblingsZero)).Result);
				}
			}
			if (DisabilitiesAndMalformationSiblingsFive != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_FIVE, (bool) DisabilitiesAndMalformationSiblingsFive)).Result);
				if ((bool)DisabilitiesAndMalformationSiblingsFive)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_FIVE_REMARKS, DisabilitiesAndMalformationReasonSiblingsFive)).Result);
				}
			}
			if (DisabilitiesAndMalformationSiblingsPreSchool != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_PRESCHOOL, (bool) DisabilitiesAndMalformationSiblingsPreSchool)).Result);
				if ((bool)DisabilitiesAndMalformationSiblingsPreSchool)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_PRESCHOOL_REMARKS, DisabilitiesAndMalformationReasonSiblingsPreSchool)).Result);
				}
			}
			if (DisabilitiesAndMalformationSiblingsPostSchool != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_POSTSCHOOL, (bool) DisabilitiesAndMalformationSiblingsPostSchool)).Result);
				if ((bool)DisabilitiesAndMalformationSiblingsPostSchool)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_POSTSCHOOL_REMARKS, DisabilitiesAndMalformationReasonSiblingsPostSchool)).Result);
				}
			}

			//
			// allergies
			//
			if (AllergiesChildZero != null)
			{
				// Allergy pairs follow the same null check and true-only description rule as the
				// disability pairs, in the order child, mother, father, siblings.
				JIRO.SubResults.Add((new BinarySimple(ELEM_ALLERGIES_CHILD_ZERO, (bool) AllergiesChildZero)).Result);
				if ((bool)AllergiesChildZero)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_ALLERGIES_CHILD_ZERO_REMARKS, AllergiesDescriptionChildZero)).Result);
				}
			}
			if (AllergiesChildFive != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_ALLERGIES_CHILD_FIVE, (bool) AllergiesChildFive)).Result);
				if ((bool)AllergiesChildFive)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_ALLERGIES_CHILD_FIVE_REMARKS, AllergiesDescriptionChildFive)).Result);
				}
			}
			if (AllergiesChildPreSchool != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_ALLERGIES_CHILD_PRESCHOOL, (bool) AllergiesChildPreSchool)).Result);
				if ((bool)AllergiesChildPreSchool)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_ALLERGIES_CHILD_PRESCHOOL_REMARKS, AllergiesDescriptionChildPreSchool)).Result);
				}
			}
			if (AllergiesChildPostSchool != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_ALLERGIES_CHILD_POSTSCHOOL, (bool) AllergiesChildPostSchool)).Result);
				if ((bool)AllergiesChildPostSchool)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_ALLERGIES_CHILD_POSTSCHOOL_REMARKS, AllergiesDescriptionChildPostSchool)).Result);
				}
			}
			// Mother allergy pairs.
			if (AllergiesMotherZero != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_ALLERGIES_MOTHER_ZERO, (bool) AllergiesMotherZero)).Result);
				if ((bool)AllergiesMotherZero)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_ALLERGIES_MOTHER_ZERO_REMARKS, AllergiesDescriptionMotherZero)).Result);
				}
			}
			if (AllergiesMotherFive != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_ALLERGIES_MOTHER_FIVE, (bool) AllergiesMotherFive)).Result);
				if ((bool)AllergiesMotherFive)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_ALLERGIES_MOTHER_FIVE_REMARKS, AllergiesDescriptionMotherFive)).Result);
				}
			}
			if (AllergiesMotherPreSchool != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_ALLERGIES_MOTHER_PRESCHOOL, (bool) AllergiesMotherPreSchool)).Result);
				if ((bool)AllergiesMotherPreSchool)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_ALLERGIES_MOTHER_PRESCHOOL_REMARKS, AllergiesDescriptionMotherPreSchool)).Result);
				}
			}
			if (AllergiesMotherPostSchool != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_ALLERGIES_MOTHER_POSTSCHOOL, (bool) AllergiesMotherPostSchool)).Result);
				if ((bool)AllergiesMotherPostSchool)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_ALLERGIES_MOTHER_POSTSCHOOL_REMARKS, AllergiesDescriptionMotherPostSchool)).Result);
				}
			}
			// Father allergy pairs.
			if (AllergiesFatherZero != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_ALLERGIES_FATHER_ZERO, (bool) AllergiesFatherZero)).Result);
				if ((bool)AllergiesFatherZero)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_ALLERGIES_FATHER_ZERO_REMARKS, AllergiesDescriptionFatherZero)).Result);
				}
			}
			if (AllergiesFatherFive != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_ALLERGIES_FATHER_FIVE, (bool) AllergiesFatherFive)).Result);
				if ((bool)AllergiesFatherFive)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_ALLERGIES_FATHER_FIVE_REMARKS, AllergiesDescriptionFatherFive)).Result);
				}
			}
			if (AllergiesFatherPreSchool != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_ALLERGIES_FATHER_PRESCHOOL, (bool) AllergiesFatherPreSchool)).Result);
				if ((bool)AllergiesFatherPreSchool)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_ALLERGIES_FATHER_PRESCHOOL_REMARKS, AllergiesDescriptionFatherPreSchool)).Result);
				}
			}
			if (AllergiesFatherPostSchool != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_ALLERGIES_FATHER_POSTSCHOOL, (bool) AllergiesFatherPostSchool)).Result);
				if ((bool)AllergiesFatherPostSchool)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_ALLERGIES_FATHER_POSTSCHOOL_REMARKS, AllergiesDescriptionFatherPostSchool)).Result);
				}
			}
			// Sibling allergy pairs, the last yes/no-with-remark block written before illnesses.
			if (AllergiesSiblingsZero != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_ALLERGIES_SIBLINGS_ZERO, (bool) AllergiesSiblingsZero)).Result);
				if ((bool)AllergiesSiblingsZero)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_ALLERGIES_SIBLINGS_ZERO_REMARKS, AllergiesDescriptionSiblingsZero)).Result);
				}
			}
			if (AllergiesSiblingsFive != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_ALLERGIES_SIBLINGS_FIVE, (bool) AllergiesSiblingsFive)).Result);
				if ((bool)AllergiesSiblingsFive)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_ALLERGIES_SIBLINGS_FIVE_REMARKS, AllergiesDescriptionSiblingsFive)).Result);
				}
			}
			if (AllergiesSiblingsPreSchool != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_ALLERGIES_SIBLINGS_PRESCHOOL, (bool) AllergiesSiblingsPreSchool)).Result);
				if ((bool)AllergiesSiblingsPreSchool)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_ALLERGIES_SIBLINGS_PRESCHOOL_REMARKS, AllergiesDescriptionSiblingsPreSchool)).Result);
				}
			}
			if (AllergiesSiblingsPostSchool != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_ALLERGIES_SIBLINGS_POSTSCHOOL, (bool) AllergiesSiblingsPostSchool)).Result);
				if ((bool)AllergiesSiblingsPostSchool)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_ALLERGIES_SIBLINGS_POSTSCHOOL_REMARKS, AllergiesDescriptionSiblingsPostSchool)).Result);
				}
			}
			// One sub-result per list entry, all under ELEM_ILLNESS. The foreach casts each item
			// to IllnessWrapper, so the list must hold only that type.
			foreach (IllnessWrapper item in Illnesses)
			{
				DateTime diagnoseDate = item.DiagnoseDate;
				string text = item.Description;
				// Empty code id for every illness. The read side never restores it, so only
				// description and diagnose date round-trip.
				string codeId = "";
				// The same fixed end date, 1 January 2000, is sent for every illness, whatever its
				// diagnose date. setFromResult does not read it back.
				DateTime diagnoseEndDate = new DateTime(2000, 1, 1);
				JIRO.SubResults.Add((new DiagnoseSimple(ELEM_ILLNESS, codeId, text, diagnoseDate, diagnoseEndDate)).Result);
			}

			// Each examination is written only when not Null. It goes out under the shared element
			// code, with its own klass id, and Value is read only after the IsNull check.
			if (!MedicalExaminations1week.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_MEDICAL_EXAMINATIONS, RESULT_MEDICAL_EXAMINATION_1_WEEK, MedicalExaminations1week.Value)).Result);
			}
			if (!MedicalExaminations5weeks.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_MEDICAL_EXAMINATIONS, RESULT_MEDICAL_EXAMINATION_5_WEEKS, MedicalExaminations5weeks.Value)).Result);
			}

			if (!MedicalExaminations5months.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_MEDICAL_EXAMINATIONS, RESULT_MEDICAL_EXAMINATION_5_MONTHS, MedicalExaminations5months.Value)).Result);
			}

			if (!MedicalExaminations12months.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_MEDICAL_EXAMINATIONS, RESULT_MEDICAL_EXAMINATION_12_MONTHS, MedicalExaminations12months.Value)).Result);
			}

			if (!MedicalExaminations2years.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_MEDICAL_EXAMINATIONS, RESULT_MEDICAL_EXAMINATION_2_YEARS, MedicalExaminations2years.Value)).Result);
			}

			if (!MedicalExaminations3years.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_MEDICAL_EXAMINATIONS, RESULT_MEDICAL_EXAMINATION_3_YEARS, MedicalExaminations3years.Value)).Result);
			}

			if (!MedicalExaminations4years.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_MEDICAL_EXAMINATIONS, RESULT_MEDICAL_EXAMINATION_4_YEARS, MedicalExaminations4years.Value)).Result);
			}

			if (!MedicalExaminations5years.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_MEDICAL_EXAMINATIONS, RESULT_MEDICAL_EXAMINATION_5_YEARS, MedicalExaminations5years.Value)).Result);
			}

			// The mother's examination is written last, under the same element code.
			if (!MedicalExaminationsMother8WeeksAfterBirth.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_MEDICAL_EXAMINATIONS, RESULT_MEDICAL_EXAMINATION_MOTHER, MedicalExaminationsMother8WeeksAfterBirth.Value)).Result);
			}

			// Null notes are skipped, but an empty string is written.
			if (Note != null)
			{
				JIRO.SubResults.Add((new StrSimple(ELEM_NOTE, Note)).Result);
			}



			// One sub-result per hospitalisation. Only the diagnose text and the start date come
			// from the wrapper.
			foreach (HospitalisationWrapper hospitalisation in Hospitalisations)
			{
				string diagnoseText = hospitalisation.Diagnose;
				DateTime hospitalisationFrom = hospitalisation.HospitalisationDate;
				// Fixed values written for every entry (inactive flag, empty code id, type 0). The
				// read side does not restore them.
				bool active = false;
				string codeID = "";
				int diagnosetype = 0;
				JIRO.SubResults.Add((new HospitalisationSimple(ELEM_HOSPITALISATION, diagnoseText, active, codeID, hospitalisationFrom, diagnosetype)).Result);
			}


			// Vaccinations are written only when not Null, under ELEM_VACCINATIONS, with klass ids
			// A to J in property order.
			if (!Vaccinations1.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_VACCINATIONS, RESULT_VACCINATION_TMSADB002A, Vaccinations1.Value)).Result);
			}
			if (!Vaccinations2.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_VACCINATIONS, RESULT_VACCINATION_TMSADB002B, Vaccinations2.Value)).Result);
			}
			if (!Vaccinations3.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_VACCINATIONS, RESULT_VACCINATION_TMSADB002C, Vaccinations3.Value)).Result);
			}
			if (!Vaccinations4.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_VACCINATIONS, RESULT_VACCINATION_TMSADB002D, Vaccinations4.Value)).Result);
			}
			if (!Vaccinations5.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_VACCINATIONS, RESULT_VACCINATION_TMSADB002E, Vaccinations5.Value)).Result);
			}
			if (!Vaccinations6.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_VACCINATIONS, RESULT_VACCINATION_TMSADB002F, Vaccinations6.Value)).Result);
			}
			if (!VaccinationsTMSADB002G.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_VACCINATIONS, RESULT_VACCINATION_TMSADB002G, VaccinationsTMSADB002G.Value)).Result);
			}
			if (!VaccinationsTMSADB002H.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_VACCINATIONS, RESULT_VACCINATION_TMSADB002H, VaccinationsTMSADB002H.Value)).Result);
			}
			if (!VaccinationsTMSADB002I.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_VACCINATIONS, RESULT_VACCINATION_TMSADB002I, VaccinationsTMSADB002I.Value)).Result);
			}
			if (!VaccinationsTMSADB002J.IsNull)
			{
				JIRO.SubResults.Add((new KlassAndTristate(ELEM_VACCINATIONS, RESULT_VACCINATION_TMSADB002J, VaccinationsTMSADB002J.Value)).Result);
			}			
			
			
			// No null check here, so an element for the other-vaccinations text is added on every
			// call, even when the text is null.
			JIRO.SubResults.Add((new StrSimple(ELEM_VACCINATIONS_OTHER, VaccinationsOthers)).Result);

			// Each reaction date is written only when set, under its own element code. Value is
			// read only after the IsNull check.
			if (!VaccinationsReactionsVisitChartDate1.IsNull)
			{
				JIRO.SubResults.Add((new DateSimple(ELEM_VACCINATIONS_REACTIONDATE_1, VaccinationsReactionsVisitChartDate1.Value)).Result);
			}
			if (!VaccinationsReactionsVisitChartDate2.IsNull)
			{
				JIRO.SubResults.Add((new DateSimple(ELEM_VACCINATIONS_REACTIONDATE_2, VaccinationsReactionsVisitChartDate2.Value)).Result);
			}
			
			if (!VaccinationsReactionsVisitChartDate3.IsNull)
			{
				JIRO.SubResults.Add((new DateSimple(ELEM_VACCINATIONS_REACTIONDATE_3, VaccinationsReactionsVisitChartDate3.Value)).Result);
			}
			if (!VaccinationsReactionsVisitChartDate4.IsNull)
			{
				JIRO.SubResults.Add((new DateSimple(ELEM_VACCINATIONS_REACTIONDATE_4, VaccinationsReactionsVisitChartDate4.Value)).Result);
			}

			// Null means unanswered and writes nothing. ChildMedicine.Value gives the same result
			// as the (bool) casts used for the other pairs.
			if (ChildMedicine != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_CHILD_MEDICINE, (bool)ChildMedicine)).Result);
				// The description is added only for a true answer, matching the remark pairs.
				if (ChildMedicine.Value)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_CHILD_MEDICINE_DESCRIPTION, ChildMedicineDescription)).Result);
				}
			}

			#region Sygehusophold

			// Written without any condition, so every call adds these three flags, including false
			// values that were never set.
			JIRO.SubResults.Add((new BinarySimple(ELEM_HOSIPITALIZED_MATERNITY_HALL, HospitalizedMaternityHall)).Result);
			JIRO.SubResults.Add((new BinarySimple(ELEM_HOSIPITALIZED_NEONATAL, HospitalizedNeonatal)).Result);
			JIRO.SubResults.Add((new BinarySimple(ELEM_HOSIPITALIZED_WITHIN_TWO_WEEKS, HospitalizedWithinTwoWeeks)).Result);

			#endregion

			#region Screenings

			// Screening flags, also written on every call.
			JIRO.SubResults.Add((new BinarySimple(ELEM_MEDICAL_EXAMINATION_PKU, MedicalExaminationPKU)).Result);
			JIRO.SubResults.Add((new BinarySimple(ELEM_MEDICAL_EXAMINATION_HEARING, MedicalExaminationHearing)).Result);

			#endregion

			#region MedicalExaminationFollowPrograms

			// A null answer writes neither code of the pair.
			if (MedicalExaminationFollowProgramZero != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_MEDICAL_EXAMINATION_FOLLOW_PROGRAM_ZERO, (bool) MedicalExaminationFollowProgramZero)).Result);
				// The condition is negated: the description goes out only when the answer is
				// false, the reverse of the remark pairs above.
				if (!(bool)MedicalExaminationFollowProgramZero)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_MEDICAL_EXAMINATION_FOLLOW_PROGRAM_DESCRIPTION_ZERO, MedicalExaminationFollowProgramDescriptionZero)).Result);
				}
			}

			// Same false-only description rule for the five stage.
			if (MedicalExaminationFollowProgramFive != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_MEDICAL_EXAMINATION_FOLLOW_PROGRAM_FIVE, (bool) MedicalExaminationFollowProgramFive)).Result);
				if (!(bool)MedicalExaminationFollowProgramFive)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_MEDICAL_EXAMINATION_FOLLOW_PROGRAM_DESCRIPTION_FIVE, MedicalExaminationFollowProgramDescriptionFive)).Result);
				}
			}

			// Same rule for the twelve stage.
			if (MedicalExaminationFollowProgramTwelve != null)
			{
				JIRO.SubResults.Add((new BinarySimple(ELEM_MEDICAL_EXAMINATION_FOLLOW_PROGRAM_TWELVE, (bool) MedicalExaminationFollowProgramTwelve)).Result);
				if (!(bool)MedicalExaminationFollowProgramTwelve)
				{
					JIRO.SubResults.Add((new StrSimple(ELEM_MEDICAL_EXAMINATION_FOLLOW_PROGRAM_DESCRIPTION_TWELVE, MedicalExaminationFollowProgramDescriptionTwelve)).Result);
				}
			}

			#endregion

			// Always a one-element array. setFromResult reads only index 0, so a round trip keeps
			// nothing outside this root.
			return new JournalInterventionResultObject[]{JIRO};
		}

		/// <summary>
		/// Fills properties from the first root's SubResults, matching each by its ResultType code.
		/// Codes that match no branch are skipped. A property whose code is absent keeps its
		/// current value, and for repeated codes the last one read wins, except that illness and
		/// hospitalisation entries are appended to the existing lists. An empty array raises
		/// IndexOutOfRangeException, and any roots after the first are ignored.
		/// </summary>
		public override void setFromResult (JournalInterventionResultObject[] JIRO)
		{
			// Walks the sub-results in stored order. Scalar values are overwritten as they are
			// met, so the final state depends on the order only when a code appears more than
			// once.
			foreach (JournalInterventionResultObject JIRO_ in JIRO[0].SubResults)
			{
				#region ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_ZERO
				// First of three independent if-chains in this loop body. Each ResultType code is
				// distinct, so an item still lands in at most one branch, but evaluation carries
				// on into the later chains.
				if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_ZERO)
				{
					// The answer is read through a BinarySimple built from the stored result.
					DisabilitiesAndMalformationChildZero =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_ZERO_REMARKS)
				{
					// A remark is stored whenever its code is present, with no check of the
					// matching answer.
					DisabilitiesAndMalformationReasonChildZero = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_FIVE
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_FIVE)
				{
					DisabilitiesAndMalformationChildFive =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_FIVE_REMARKS)
				{
					DisabilitiesAndMalformationReasonChildFive = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_PRESCHOOL
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_PRESCHOOL)
				{
					DisabilitiesAndMalformationChildPreSchool =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_PRESCHOOL_REMARKS)
				{
					DisabilitiesAndMalformationReasonChildPreSchool = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_POSTSCHOOL
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_POSTSCHOOL)
				{
					DisabilitiesAndMalformationChildPostSchool =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_CHILD_POSTSCHOOL_REMARKS)
				{
					DisabilitiesAndMalformationReasonChildPostSchool = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_ZERO
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_ZERO)
				{
					DisabilitiesAndMalformationMotherZero =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_ZERO_REMARKS)
				{
					DisabilitiesAndMalformationReasonMotherZero = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_FIVE
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_FIVE)
				{
					DisabilitiesAndMalformationMotherFive =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_FIVE_REMARKS)
				{
					DisabilitiesAndMalformationReasonMotherFive = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_PRESCHOOL
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_PRESCHOOL)
				{
					DisabilitiesAndMalformationMotherPreSchool =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_PRESCHOOL_REMARKS)
				{
					DisabilitiesAndMalformationReasonMotherPreSchool = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_POSTSCHOOL
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_POSTSCHOOL)
				{
					DisabilitiesAndMalformationMotherPostSchool =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_MOTHER_POSTSCHOOL_REMARKS)
				{
					DisabilitiesAndMalformationReasonMotherPostSchool = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_ZERO
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_ZERO)
				{
					DisabilitiesAndMalformationFatherZero =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_ZERO_REMARKS)
				{
					DisabilitiesAndMalformationReasonFatherZero = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_FIVE
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_FIVE)
				{
					DisabilitiesAndMalformationFatherFive =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_FIVE_REMARKS)
				{
					DisabilitiesAndMalformationReasonFatherFive = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_PRESCHOOL
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_PRESCHOOL)
				{
					DisabilitiesAndMalformationFatherPreSchool =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_PRESCHOOL_REMARKS)
				{
					DisabilitiesAndMalformationReasonFatherPreSchool = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_POSTSCHOOL
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_POSTSCHOOL)
				{
					DisabilitiesAndMalformationFatherPostSchool =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_FATHER_POSTSCHOOL_REMARKS)
				{
					DisabilitiesAndMalformationReasonFatherPostSchool = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_ZERO
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_ZERO)
				{
					DisabilitiesAndMalformationSiblingsZero =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_ZERO_REMARKS)
				{
					DisabilitiesAndMalformationReasonSiblingsZero = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_FIVE
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_FIVE)
				{
					DisabilitiesAndMalformationSiblingsFive =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_FIVE_REMARKS)
				{
					DisabilitiesAndMalformationReasonSiblingsFive = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_PRESCHOOL
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_PRESCHOOL)
				{
					DisabilitiesAndMalformationSiblingsPreSchool =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_PRESCHOOL_REMARKS)
				{
					DisabilitiesAndMalformationReasonSiblingsPreSchool = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_POSTSCHOOL
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_POSTSCHOOL)
				{
					DisabilitiesAndMalformationSiblingsPostSchool =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_DISABILITIES_AND_MALFORMATIONS_SIBLINGS_POSTSCHOOL_REMARKS)
				{
					DisabilitiesAndMalformationReasonSiblingsPostSchool = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_ALLERGIES_CHILD_ZERO
				else if (JIRO_.ResultType == ELEM_ALLERGIES_CHILD_ZERO)
				{
					// Allergy codes are read the same way as disability codes: answers through
					// BinarySimple, descriptions through StrSimple.
					AllergiesChildZero =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_ALLERGIES_CHILD_ZERO_REMARKS)
				{
					AllergiesDescriptionChildZero = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_ALLERGIES_CHILD_FIVE
				else if (JIRO_.ResultType == ELEM_ALLERGIES_CHILD_FIVE)
				{
					AllergiesChildFive =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_ALLERGIES_CHILD_FIVE_REMARKS)
				{
					AllergiesDescriptionChildFive = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_ALLERGIES_CHILD_PRESCHOOL
				else if (JIRO_.ResultType == ELEM_ALLERGIES_CHILD_PRESCHOOL)
				{
					AllergiesChildPreSchool =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_ALLERGIES_CHILD_PRESCHOOL_REMARKS)
				{
					AllergiesDescriptionChildPreSchool = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_ALLERGIES_CHILD_POSTSCHOOL
				else if (JIRO_.ResultType == ELEM_ALLERGIES_CHILD_POSTSCHOOL)
				{
					AllergiesChildPostSchool =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_ALLERGIES_CHILD_POSTSCHOOL_REMARKS)
				{
					AllergiesDescriptionChildPostSchool = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_ALLERGIES_MOTHER_ZERO
				else if (JIRO_.ResultType == ELEM_ALLERGIES_MOTHER_ZERO)
				{
					AllergiesMotherZero =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_ALLERGIES_MOTHER_ZERO_REMARKS)
				{
					AllergiesDescriptionMotherZero = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_ALLERGIES_MOTHER_FIVE
				else if (JIRO_.ResultType == ELEM_ALLERGIES_MOTHER_FIVE)
				{
					AllergiesMotherFive =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_ALLERGIES_MOTHER_FIVE_REMARKS)
				{
					AllergiesDescriptionMotherFive = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_ALLERGIES_MOTHER_PRESCHOOL
				else if (JIRO_.ResultType == ELEM_ALLERGIES_MOTHER_PRESCHOOL)
				{
					AllergiesMotherPreSchool =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_ALLERGIES_MOTHER_PRESCHOOL_REMARKS)
				{
					AllergiesDescriptionMotherPreSchool = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_ALLERGIES_MOTHER_POSTSCHOOL
				else if (JIRO_.ResultType == ELEM_ALLERGIES_MOTHER_POSTSCHOOL)
				{
					AllergiesMotherPostSchool =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_ALLERGIES_MOTHER_POSTSCHOOL_REMARKS)
				{
					AllergiesDescriptionMotherPostSchool = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_ALLERGIES_FATHER_ZERO
				else if (JIRO_.ResultType == ELEM_ALLERGIES_FATHER_ZERO)
				{
					AllergiesFatherZero =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_ALLERGIES_FATHER_ZERO_REMARKS)
				{
					AllergiesDescriptionFatherZero = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_ALLERGIES_FATHER_FIVE
				else if (JIRO_.ResultType == ELEM_ALLERGIES_FATHER_FIVE)
				{
					AllergiesFatherFive =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_ALLERGIES_FATHER_FIVE_REMARKS)
				{
					AllergiesDescriptionFatherFive = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_ALLERGIES_FATHER_PRESCHOOL
				else if (JIRO_.ResultType == ELEM_ALLERGIES_FATHER_PRESCHOOL)
				{
					AllergiesFatherPreSchool =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_ALLERGIES_FATHER_PRESCHOOL_REMARKS)
				{
					AllergiesDescriptionFatherPreSchool = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_ALLERGIES_FATHER_POSTSCHOOL
				else if (JIRO_.ResultType == ELEM_ALLERGIES_FATHER_POSTSCHOOL)
				{
					AllergiesFatherPostSchool =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_ALLERGIES_FATHER_POSTSCHOOL_REMARKS)
				{
					AllergiesDescriptionFatherPostSchool = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_ALLERGIES_SIBLINGS_ZERO
				else if (JIRO_.ResultType == ELEM_ALLERGIES_SIBLINGS_ZERO)
				{
					AllergiesSiblingsZero =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_ALLERGIES_SIBLINGS_ZERO_REMARKS)
				{
					AllergiesDescriptionSiblingsZero = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_ALLERGIES_SIBLINGS_FIVE
				else if (JIRO_.ResultType == ELEM_ALLERGIES_SIBLINGS_FIVE)
				{
					AllergiesSiblingsFive =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_ALLERGIES_SIBLINGS_FIVE_REMARKS)
				{
					AllergiesDescriptionSiblingsFive = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_ALLERGIES_SIBLINGS_PRESCHOOL
				else if (JIRO_.ResultType == ELEM_ALLERGIES_SIBLINGS_PRESCHOOL)
				{
					AllergiesSiblingsPreSchool =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_ALLERGIES_SIBLINGS_PRESCHOOL_REMARKS)
				{
					AllergiesDescriptionSiblingsPreSchool = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_ALLERGIES_SIBLINGS_POSTSCHOOL
				else if (JIRO_.ResultType == ELEM_ALLERGIES_SIBLINGS_POSTSCHOOL)
				{
					AllergiesSiblingsPostSchool =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_ALLERGIES_SIBLINGS_POSTSCHOOL_REMARKS)
				{
					AllergiesDescriptionSiblingsPostSchool = new StrSimple(JIRO_).StringValue;
				}
				#endregion
				#region ELEM_ILLNESS
				// This plain if starts the second chain. It is reached for every item, including
				// ones already handled above; because the codes differ, they cannot match again
				// here.
				if (JIRO_.ResultType == ELEM_ILLNESS)
				{
					// Each illness element gives a new wrapper appended to Illnesses, so reading
					// the same results twice into one object lists every illness twice.
					IllnessWrapper sic = new IllnessWrapper();
					// A separate DiagnoseSimple is built from the same result for each of the two
					// values read.
					sic.Description = new DiagnoseSimple(JIRO_).Description; 
					sic.DiagnoseDate = new DiagnoseSimple(JIRO_).DiagnoseDate;
					Illnesses.Add(sic);
				}
				#endregion

				#region ELEM_MEDICAL_EXAMINATIONS
				else if (JIRO_.ResultType == ELEM_MEDICAL_EXAMINATIONS)
				{
					// Examinations share one element code, so the klass id read from the
					// KlassAndTristate chooses the target property.
					KlassAndTristate JIROresult = new KlassAndTristate(JIRO_);

					// Klass ids that match none of the nine examination codes are dropped without
					// error.
					string RESULT_MED_EXAM = JIROresult.KlassIdValue;
					if (RESULT_MED_EXAM == RESULT_MEDICAL_EXAMINATION_1_WEEK)
					{
						MedicalExaminations1week = JIROresult.BinaryValue;
					}
					else if (RESULT_MED_EXAM == RESULT_MEDICAL_EXAMINATION_5_WEEKS)
					{
						MedicalExaminations5weeks = JIROresult.BinaryValue;
					}
					
					else if (RESULT_MED_EXAM == RESULT_MEDICAL_EXAMINATION_5_MONTHS)
					{
						MedicalExaminations5months = JIROresult.BinaryValue;
					}
					else if (RESULT_MED_EXAM == RESULT_MEDICAL_EXAMINATION_12_MONTHS)
					{
						MedicalExaminations12months = JIROresult.BinaryValue;
					}
					
					else if (RESULT_MED_EXAM == RESULT_MEDICAL_EXAMINATION_2_YEARS)
					{
						MedicalExaminations2years = JIROresult.BinaryValue;
					}
					else if (RESULT_MED_EXAM == RESULT_MEDICAL_EXAMINATION_3_YEARS)
					{
						MedicalExaminations3years = JIROresult.BinaryValue;
					}
					
					else if (RESULT_MED_EXAM == RESULT_MEDICAL_EXAMINATION_4_YEARS)
					{
						MedicalExaminations4years = JIROresult.BinaryValue;
					}
					else if (RESULT_MED_EXAM == RESULT_MEDICAL_EXAMINATION_5_YEARS)
					{
						MedicalExaminations5years = JIROresult.BinaryValue;
					}
					
					else if (RESULT_MED_EXAM == RESULT_MEDICAL_EXAMINATION_MOTHER)
					{
						MedicalExaminationsMother8WeeksAfterBirth = JIROresult.BinaryValue;
					}
				}
				#endregion

				#region ELEM_NOTE
				else if (JIRO_.ResultType == ELEM_NOTE)
				{
					// The note is replaced by the last note element read.
					Note = new StrSimple(JIRO_).StringValue;
				}
				#endregion			
	
				#region ELEM_HOSPITALISATION
				// Third chain, started with a plain if like the illness branch. It is reached for
				// every item.
				if (JIRO_.ResultType == ELEM_HOSPITALISATION)
				{
					// Appends one entry per hospitalisation element, keeping any entries already
					// in the list.
					HospitalisationWrapper HW = new HospitalisationWrapper();
					HW.Diagnose = new HospitalisationSimple(JIRO_).Diagnose;
					HW.HospitalisationDate = new HospitalisationSimple(JIRO_).HospitalisationDate;
					Hospitalisations.Add(HW);
				}
				#endregion

				#region ELEM_VACCINATIONS
				else if (JIRO_.ResultType == ELEM_VACCINATIONS)
				{
					// Same klass-id routing as the examinations, over the ten vaccination codes.
					// Unmatched ids are dropped.
					KlassAndTristate JIROresult = new KlassAndTristate(JIRO_);

					string RESULT_MED_EXAM = JIROresult.KlassIdValue;
					if (RESULT_MED_EXAM == RESULT_VACCINATION_TMSADB002A)
					{
						Vaccinations1 = JIROresult.BinaryValue;
					}
					else if (RESULT_MED_EXAM == RESULT_VACCINATION_TMSADB002B)
					{
						Vaccinations2 = JIROresult.BinaryValue;
					}
					else if (RESULT_MED_EXAM == RESULT_VACCINATION_TMSADB002C)
					{
						Vaccinations3 = JIROresult.BinaryValue;
					}
					else if (RESULT_MED_EXAM == RESULT_VACCINATION_TMSADB002D)
					{
						Vaccinations4 = JIROresult.BinaryValue;
					}					
					else if (RESULT_MED_EXAM == RESULT_VACCINATION_TMSADB002E)
					{
						Vaccinations5 = JIROresult.BinaryValue;
					}
					else if (RESULT_MED_EXAM == RESULT_VACCINATION_TMSADB002F)
					{
						Vaccinations6 = JIROresult.BinaryValue;
					}
					else if (RESULT_MED_EXAM == RESULT_VACCINATION_TMSADB002G)
					{
						VaccinationsTMSADB002G = JIROresult.BinaryValue;
					}
					else if (RESULT_MED_EXAM == RESULT_VACCINATION_TMSADB002H)
					{
						VaccinationsTMSADB002H = JIROresult.BinaryValue;
					}
					else if (RESULT_MED_EXAM == RESULT_VACCINATION_TMSADB002I)
					{
						VaccinationsTMSADB002I = JIROresult.BinaryValue;
					}
					else if (RESULT_MED_EXAM == RESULT_VACCINATION_TMSADB002J)
					{
						VaccinationsTMSADB002J = JIROresult.BinaryValue;
					}					
				}
				#endregion

				#region ELEM_VACCINATIONS_OTHER
				else if (JIRO_.ResultType == ELEM_VACCINATIONS_OTHER)
				{
					// Replaced by the last other-vaccinations element read.
					VaccinationsOthers = new StrSimple(JIRO_).StringValue;
				}
				#endregion

				
				#region ELEM_VACCINATIONS_REACTIONDATE_1
				else if (JIRO_.ResultType == ELEM_VACCINATIONS_REACTIONDATE_1)
				{
					// The stored date is wrapped in a new NullableDateTime, so once read it is no
					// longer Null and will be written again on the next build.
					VaccinationsReactionsVisitChartDate1 = new NullableDateTime(new DateSimple(JIRO_).DateValue);
				}
				#endregion

				#region ELEM_VACCINATIONS_REACTIONDATE_2
				else if (JIRO_.ResultType == ELEM_VACCINATIONS_REACTIONDATE_2)
				{
					VaccinationsReactionsVisitChartDate2 = new NullableDateTime(new DateSimple(JIRO_).DateValue);
				}
				#endregion

				#region ELEM_VACCINATIONS_REACTIONDATE_3
				else if (JIRO_.ResultType == ELEM_VACCINATIONS_REACTIONDATE_3)
				{
					VaccinationsReactionsVisitChartDate3 = new NullableDateTime(new DateSimple(JIRO_).DateValue);
				}
				#endregion

				#region ELEM_VACCINATIONS_REACTIONDATE_4
				else if (JIRO_.ResultType == ELEM_VACCINATIONS_REACTIONDATE_4)
				{
					VaccinationsReactionsVisitChartDate4 = new NullableDateTime(new DateSimple(JIRO_).DateValue);
				}
				#endregion

				#region ELEM_CHILD_MEDICINE
				else if (JIRO_.ResultType == ELEM_CHILD_MEDICINE)
				{
					// Any exception while reading the value is caught and discarded. ChildMedicine
					// then keeps its previous value and the loop goes on to the next item.
					try
					{
						ChildMedicine =  new BinarySimple(JIRO_).BinaryValue;
					}
					catch 
					{
					}

				}
				else if (JIRO_.ResultType == ELEM_CHILD_MEDICINE_DESCRIPTION)
				{
					ChildMedicineDescription = new StrSimple(JIRO_).StringValue;
				}
				#endregion

				#region Sygehusophold
				else if (JIRO_.ResultType == ELEM_HOSIPITALIZED_MATERNITY_HALL)
				{
					// Hospital-stay flags are plain bool properties, filled from BinaryValue like
					// the nullable ones.
					HospitalizedMaternityHall = new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_HOSIPITALIZED_NEONATAL)
				{
					HospitalizedNeonatal = new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_HOSIPITALIZED_WITHIN_TWO_WEEKS)
				{
					HospitalizedWithinTwoWeeks = new BinarySimple(JIRO_).BinaryValue;
				}
				#endregion
				
				#region Screenings
				else if (JIRO_.ResultType == ELEM_MEDICAL_EXAMINATION_PKU)
				{
					// Screening flags, read the same way as the hospital-stay flags.
					MedicalExaminationPKU = new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_MEDICAL_EXAMINATION_HEARING)
				{
					MedicalExaminationHearing = new BinarySimple(JIRO_).BinaryValue;
				}
				#endregion

				#region MedicalExaminationFollowPrograms
				else if (JIRO_.ResultType == ELEM_MEDICAL_EXAMINATION_FOLLOW_PROGRAM_ZERO)
				{
					// Follow-program answers and descriptions are read independently, without the
					// false-only rule that applies when writing.
					MedicalExaminationFollowProgramZero =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_MEDICAL_EXAMINATION_FOLLOW_PROGRAM_DESCRIPTION_ZERO)
				{
					MedicalExaminationFollowProgramDescriptionZero = new StrSimple(JIRO_).StringValue;
				}
				else if (JIRO_.ResultType == ELEM_MEDICAL_EXAMINATION_FOLLOW_PROGRAM_FIVE)
				{
					MedicalExaminationFollowProgramFive =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_MEDICAL_EXAMINATION_FOLLOW_PROGRAM_DESCRIPTION_FIVE)
				{
					MedicalExaminationFollowProgramDescriptionFive = new StrSimple(JIRO_).StringValue;
				}
				else if (JIRO_.ResultType == ELEM_MEDICAL_EXAMINATION_FOLLOW_PROGRAM_TWELVE)
				{
					MedicalExaminationFollowProgramTwelve =  new BinarySimple(JIRO_).BinaryValue;
				}
				else if (JIRO_.ResultType == ELEM_MEDICAL_EXAMINATION_FOLLOW_PROGRAM_DESCRIPTION_TWELVE)
				{
					MedicalExaminationFollowProgramDescriptionTwelve = new StrSimple(JIRO_).StringValue;
				}
				#endregion
			}
		}

		
		
		#region log4net
		/// <summary>
		/// Static logger for this class. GetCurrentMethod inside a static field initializer gives
		/// the type initializer, whose DeclaringType is this class.
		/// </summary>
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
		#endregion
	}

}
