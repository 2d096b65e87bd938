/*
 * Holds one filled-in 4–6 month visit journal form as plain properties and converts it to and from
 * a tree of JournalInterventionResultObject records. getJournalInterventionResults builds one
 * parent record of type TMSAJ, and only when hasChanges is true. Its sub-results are a text entry
 * for each section remark, one coded entry for each checked box, and a date entry. setFromResult
 * reads the sub-results of the first record back into the properties and then clears hasChanges.
 * Several checkboxes in a section share one element code and are told apart only by their result
 * code, so both directions depend on the paired ELEM_ and RESULT_ constants staying in step.
 * Documented and DocumentedBy read the header held by the base class.
 */
using System;
using System.Collections.Generic;
using NullableTypes;

using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;


namespace PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema
{
	public class JournalSchemaFourToSixMonthVisitDataObject : JournalSchemaDataObject
	{
		/// <summary>
		/// Marked new so it hides any inherited RESULT_TYPE. GetResultType and both conversion
		/// methods use this value, and it becomes the ResultType of the parent record.
		/// </summary>
		private new const string RESULT_TYPE = "TMSAJ";

		/// <summary>
		/// Element code for the KontaktMedBarnet remark. It is written as a StrSimple sub-result
		/// and read back into KontaktMedBarnetBemaerkning.
		/// </summary>
		private const string ELEM_KONTAKT_MED_BARNET_BEMAERKNING = "TMSAJA016";

		/// <summary>
		/// Both KontaktMedBarnet checkboxes use the same element code. A sub-result with this code
		/// is told apart only by which of the two result codes below it carries.
		/// </summary>
		private const string ELEM_KONTAKT_MED_BARNET__HENVIST = "TMSAJA015";
		private const string ELEM_KONTAKT_MED_BARNET__INGEN_BEMAERKNINGER = "TMSAJA015";

		/// <summary>
		/// Result codes that tell the two KontaktMedBarnet checkboxes apart. setFromResult compares
		/// KlassIdValue against them to choose the flag to set, so they must stay distinct.
		/// </summary>
		private const string RESULT_KONTAKT_MED_BARNET__HENVIST = "TMSAJB008B";
		private const string RESULT_KONTAKT_MED_BARNET__INGEN_BEMAERKNINGER = "TMSAJB008A";

		/// <summary>
		/// Element code for the SignalerOgReaktioner remark, written as a StrSimple sub-result.
		/// </summary>
		private const string ELEM_SIGNALER_OG_REAKTIONER_BEMAERKNING = "TMSAJA014";

		/// <summary>
		/// All nine SignalerOgReaktioner checkboxes share TMSAJA013. For example, a form with Trist
		/// and Soevn checked yields two sub-results with this same element code, carrying
		/// TMSAJB007F and TMSAJB007C.
		/// </summary>
		private const string ELEM_SIGNALER_OG_REAKTIONER__ANDET = "TMSAJA013";
		private const string ELEM_SIGNALER_OG_REAKTIONER__HENVIST = "TMSAJA013";
		private const string ELEM_SIGNALER_OG_REAKTIONER__DIFFERENTIERING_FORAELDRE_ANDRE = "TMSAJA013";
		private const string ELEM_SIGNALER_OG_REAKTIONER__TRIST = "TMSAJA013";
		private const string ELEM_SIGNALER_OG_REAKTIONER__PIRRELIG = "TMSAJA013";
		private const string ELEM_SIGNALER_OG_REAKTIONER__URO_GRAAD = "TMSAJA013";
		private const string ELEM_SIGNALER_OG_REAKTIONER__SOEVN = "TMSAJA013";
		private const string ELEM_SIGNALER_OG_REAKTIONER__DOEGNRYTME = "TMSAJA013";
		private const string ELEM_SIGNALER_OG_REAKTIONER__INGEN_BEMAERKNINGER = "TMSAJA013";

		/// <summary>
		/// One result code for each SignalerOgReaktioner checkbox. Each must stay distinct, because
		/// setFromResult maps a TMSAJA013 sub-result to a flag only by which of these codes it
		/// equals.
		/// </summary>
		private const string RESULT_SIGNALER_OG_REAKTIONER__ANDET = "TMSAJB007Z";
		private const string RESULT_SIGNALER_OG_REAKTIONER__HENVIST = "TMSAJB007H";
		private const string RESULT_SIGNALER_OG_REAKTIONER__DIFFERENTIERING_FORAELDRE_ANDRE = "TMSAJB007G";
		private const string RESULT_SIGNALER_OG_REAKTIONER__TRIST = "TMSAJB007F";
		private const string RESULT_SIGNALER_OG_REAKTIONER__PIRRELIG = "TMSAJB007E";
		private const string RESULT_SIGNALER_OG_REAKTIONER__URO_GRAAD = "TMSAJB007D";
		private const string RESULT_SIGNALER_OG_REAKTIONER__SOEVN = "TMSAJB007C";
		private const string RESULT_SIGNALER_OG_REAKTIONER__DOEGNRYTME = "TMSAJB007B";
		private const string RESULT_SIGNALER_OG_REAKTIONER__INGEN_BEMAERKNINGER = "TMSAJB007A";

		/// <summary>
		/// Element code for the KontaktOgSamspil remark, written as a StrSimple sub-result.
		/// </summary>
		private const string ELEM_KONTAKT_OG_SAMSPIL_BEMAERKNING = "TMSAJA012";

		/// <summary>
		/// All seven KontaktOgSamspil checkboxes share TMSAJA011 and differ only in the result
		/// codes below.
		/// </summary>
		private const string ELEM_KONTAKT_OG_SAMSPIL__ANDET = "TMSAJA011";
		private const string ELEM_KONTAKT_OG_SAMSPIL__HENVIST = "TMSAJA011";
		private const string ELEM_KONTAKT_OG_SAMSPIL__SOESKENDES_REAKTIONER = "TMSAJA011";
		private const string ELEM_KONTAKT_OG_SAMSPIL__SIGNALER_OG_FOELELSES_MAESSIGE_BEHOV = "TMSAJA011";
		private const string ELEM_KONTAKT_OG_SAMSPIL__AFPASNING_AF_AKTIVITETER_EFTER_BARNETS_BEHOV = "TMSAJA011";
		private const string ELEM_KONTAKT_OG_SAMSPIL__BARNETS_PASNING_OG_PLEJE = "TMSAJA011";
		private const string ELEM_KONTAKT_OG_SAMSPIL__INGEN_BEMAERKNINGER = "TMSAJA011";

		/// <summary>
		/// One distinct result code for each KontaktOgSamspil checkbox, used in both directions to
		/// pair an entry with its flag.
		/// </summary>
		private const string RESULT_KONTAKT_OG_SAMSPIL__ANDET = "TMSAJB006Z";
		private const string RESULT_KONTAKT_OG_SAMSPIL__HENVIST = "TMSAJB006F";
		private const string RESULT_KONTAKT_OG_SAMSPIL__SOESKENDES_REAKTIONER = "TMSAJB006E";
		private const string RESULT_KONTAKT_OG_SAMSPIL__SIGNALER_OG_FOELELSES_MAESSIGE_BEHOV = "TMSAJB006D";
		private const string RESULT_KONTAKT_OG_SAMSPIL__AFPASNING_AF_AKTIVITETER_EFTER_BARNETS_BEHOV = "TMSAJB006C";
		private const string RESULT_KONTAKT_OG_SAMSPIL__BARNETS_PASNING_OG_PLEJE = "TMSAJB006B";
		private const string RESULT_KONTAKT_OG_SAMSPIL__INGEN_BEMAERKNINGER = "TMSAJB006A";

		private const string ELEM_MOTHER_MENTAL_CONDITION = "TMSAJA009";

		private const string RESULT_MOTHERS_MENTAL_CONDITION_NO_COMMENTS = "TMSAJB005A";
		private const string RESULT_MOTHERS_MENTAL_CONDITION_SAD = "TMSAJB005B";
		private const string RESULT_MOTHERS_MENTAL_CONDITION_ANXIETY = "TMSAJB005C";
		private const string RESULT_MOTHERS_MENTAL_CONDITION_SLEEP = "TMSAJB005D";
		private const string RESULT_MOTHERS_MENTAL_CONDITION_TROUBLEFREE = "TMSAJB005E";
		private const string RESULT_MOTHERS_MENTAL_CONDITION_REFERRED = "TMSAJB005F";
		private const string RESULT_MOTHERS_MENTAL_CONDITION_OTHER = "TMSAJB005Z";

		private const string ELEM_MOTHER_MENTAL_CONDITION_COMMENTS = "TMSAJA010";

		private const string ELEM_FATHER_MENTAL_CONDITION = "TMSAJA017";

		private const string RESULT_FATHERS_MENTAL_CONDITION_NO_COMMENTS = "TMSAJB009A";
		private const string RESULT_FATHERS_MENTAL_CONDITION_SAD = "TMSAJB009B";
		private const string RESULT_FATHERS_MENTAL_CONDITION_ANXIETY = "TMSAJB009C";
		private const string RESULT_FATHERS_MENTAL_CONDITION_SLEEP = "TMSAJB009D";
		private const string RESULT_FATHERS_MENTAL_CONDITION_TROUBLEFREE = "TMSAJB009E";
		private const string RESULT_FATHERS_MENTAL_CONDITION_REFERRED = "TMSAJB009F";
		private const string RESULT_FATHERS_MENTAL_CONDITION_OTHER = "TMSAJB009Z";

		private const string ELEM_FATHER_MENTAL_CONDITION_COMMENTS = "TMSAJA018";

		/// <summary>
		/// Element code for the ErnaeringOgSpisning remark, written as a StrSimple sub-result.
		/// </summary>
		private const string ELEM_ERNAERING_OG_SPISNING_BEMAERKNING = "TMSAJA008";

		/// <summary>
		/// All four ErnaeringOgSpisning checkboxes share TMSAJA007 and differ only in the result
		/// codes below.
		/// </summary>
		private const string ELEM_ERNAERING_OG_SPISNING__ANDET = "TMSAJA007";
		private const string ELEM_ERNAERING_OG_SPISNING__HENVIST = "TMSAJA007";
		private const string ELEM_ERNAERING_OG_SPISNING__PROBLEMER_MED_SPISNING = "TMSAJA007";
		private const string ELEM_ERNAERING_OG_SPISNING__INGEN_BEMAERKNINGER = "TMSAJA007";

		/// <summary>
		/// One distinct result code for each ErnaeringOgSpisning checkbox.
		/// </summary>
		private const string RESULT_ERNAERING_OG_SPISNING__ANDET = "TMSAJB004Z";
		private const string RESULT_ERNAERING_OG_SPISNING__HENVIST = "TMSAJB004C";
		private const string RESULT_ERNAERING_OG_SPISNING__PROBLEMER_MED_SPISNING = "TMSAJB004B";
		private const string RESULT_ERNAERING_OG_SPISNING__INGEN_BEMAERKNINGER = "TMSAJB004A";

		/// <summary>
		/// Element code for the UsOgObs remark, written as a StrSimple sub-result.
		/// </summary>
		private const string ELEM_US_OG_OBS_BEMAERKNING = "TMSAJA006";

		/// <summary>
		/// Both UsOgObs checkboxes share TMSAJA005 and differ only in the result codes below.
		/// </summary>
		private const string ELEM_US_OG_OBS__HENVIST = "TMSAJA005";
		private const string ELEM_US_OG_OBS__INGEN_BEMAERKNINGER = "TMSAJA005";

		/// <summary>
		/// Result codes that tell the two UsOgObs checkboxes apart when reading and writing.
		/// </summary>
		private const string RESULT_US_OG_OBS__HENVIST = "TMSAJB003B";
		private const string RESULT_US_OG_OBS__INGEN_BEMAERKNINGER = "TMSAJB003A";

		/// <summary>
		/// SidenSidst has separate element codes for its remark (TMSAJA004) and for its single
		/// checkbox (TMSAJA003), unlike the other sections, where all checkboxes share one code.
		/// </summary>
		private const string ELEM_SIDEN_SIDST_BEMAERKNING = "TMSAJA004";
		private const string ELEM_SIDEN_SIDST_INGEN_BEMAERKNINGER = "TMSAJA003";

		/// <summary>
		/// The only result code accepted for the SidenSidst checkbox. setFromResult sets the flag
		/// only when an entry has both TMSAJA003 and this code.
		/// </summary>
		private const string RESULT_SIDEN_SIDST_NO_COMMENTS = "TMSAJB002A";

		/// <summary>
		/// The three presence flags share TMSAJA002, and this section has no remark element.
		/// </summary>
		private const string ELEM_TILSTEDE_VED_VISITATION_ANDRE = "TMSAJA002";
		private const string ELEM_TILSTEDE_VED_VISITATION_FAR = "TMSAJA002";
		private const string ELEM_TILSTEDE_VED_VISITATION_MOR = "TMSAJA002";

		/// <summary>
		/// Result codes that tell Andre, Far and Mor apart inside a TMSAJA002 entry.
		/// </summary>
		private const string RESULT_TILSTEDE_VED_VISITATION__ANDRE = "TMSAJB001C";
		private const string RESULT_TILSTEDE_VED_VISITATION__FAR = "TMSAJB001B";
		private const string RESULT_TILSTEDE_VED_VISITATION__MOR = "TMSAJB001A";

		/// <summary>
		/// Element code for the visit date. The date is always written as a DateSimple sub-result.
		/// </summary>
		private const string ELEM_VISITATIONSDATO = "TMSAJA001";

		/// <summary>
		/// Override of the base hook that reports which result type this schema produces; it
		/// returns the constant that hides the inherited one.
		/// </summary>
		protected override string GetResultType()
		{
			return RESULT_TYPE;
		}




		/// <summary>
		/// Backing fields for the form. Each string holds a section remark, each bool holds one
		/// checkbox, and _visitationsdato holds the visit date. The bools start false and the date
		/// starts as default(DateTime) until they are set or loaded.
		/// </summary>
		private string _kontaktMedBarnetBemaerkning;
		private bool _kontaktMedBarnet_Henvist;
		private bool _kontaktMedBarnet_IngenBemaerkninger;
		private string _signalerOgReaktionerBemaerkning;
		private bool _signalerOgReaktioner_Andet;
		private bool _signalerOgReaktioner_Henvist;
		private bool _signalerOgReaktioner_DifferentieringForaeldreAndre;
		private bool _signalerOgReaktioner_Trist;
		private bool _signalerOgReaktioner_Pirrelig;
		private bool _signalerOgReaktioner_UroGraad;
		private bool _signalerOgReaktioner_Soevn;
		private bool _signalerOgReaktioner_Doegnrytme;
		private bool _signalerOgReaktioner_IngenBemaerkninger;
		private string _kontaktOgSamspilBemaerkning;
		private bool _kontaktOgSamspil_Andet;
		private bool _kontaktOgSamspil_Henvist;
		private bool _kontaktOgSamspil_SoeskendesReaktioner;
		private bool _kontaktOgSamspil_SignalerOgFoelelsesMaessigeBehov;
		private bool _kontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov;
		private bool _kontaktOgSamspil_BarnetsPasningOgPleje;
		private bool _kontaktOgSamspil_IngenBemaerkninger;
		private string _ernaeringOgSpisningBemaerkning;
		private bool _ernaeringOgSpisning_Andet;
		private bool _ernaeringOgSpisning_Henvist;
		private bool _ernaeringOgSpisning_ProblemerMedSpisning;
		private bool _ernaeringOgSpisning_IngenBemaerkninger;
		private string _usOgObsBemaerkning;
		private bool _usOgObs_Henvist;
		private bool _usOgObs_IngenBemaerkninger;
		private string _sidenSidstBemaerkning;
		private bool _sidenSidstIngenBemaerkninger;
		private bool _tilstedeVedVisitationAndre;
		private bool _tilstedeVedVisitationFar;
		private bool _tilstedeVedVisitationMor;
		private DateTime _visitationsdato;



		/// <summary>
		/// Return a string with the schema title. 
		/// </summary>
		public string SchemaTitel
		{
			// Returns a fixed literal that depends on no field and not on the header.
			get
			{
				return "4-6 måneders besøg";
			}
		}

		/// <summary>
		/// Get the documented date
		/// </summary>
		public DateTime Documented
		{
			// Reads DocumentedDate from base.Header. With no header attached it throws a plain
			// Exception with a descriptive message instead of failing on the null dereference.
			get
			{
				if (base.Header == null)
					throw new Exception("The 4-6 Month Visitation schema selected does not have a header associated.");
				
				return base.Header.DocumentedDate;
			}
		}

		/// <summary>
		/// Get the user who documented this
		/// </summary>
		public int DocumentedBy
		{
			// Uses the same null-header guard and message as Documented, then returns the
			// documenting user id from the header.
			get 
			{
				if (base.Header == null)
					throw new Exception("The 4-6 Month Visitation schema selected does not have a header associated.");

				return base.Header.DocumentedBy; 
			}
		}






		#region Properties
		/// <summary>
		/// Plain get/set pairs over the backing fields. The setters only store the value and leave
		/// hasChanges as it is, so a change made through them alone does not make
		/// getJournalInterventionResults emit a record.
		/// </summary>
		public string KontaktMedBarnetBemaerkning
		{
			get { return _kontaktMedBarnetBemaerkning; }
			set { _kontaktMedBarnetBemaerkning = value; }
		}
		public bool KontaktMedBarnet_Henvist
		{
			get { return _kontaktMedBarnet_Henvist; }
			set { _kontaktMedBarnet_Henvist = value; }
		}
		public bool KontaktMedBarnet_IngenBemaerkninger
		{
			get { return _kontaktMedBarnet_IngenBemaerkninger; }
			set { _kontaktMedBarnet_IngenBemaerkninger = value; }
		}
		public string SignalerOgReaktionerBemaerkning
		{
			get { return _signalerOgReaktionerBemaerkning; }
			set { _signalerOgReaktionerBemaerkning = value; }
		}
		public bool SignalerOgReaktioner_Andet
		{
			get { return _signalerOgReaktioner_Andet; }
			set { _signalerOgReaktioner_Andet = value; }
		}
		public bool SignalerOgReaktioner_Henvist
		{
			get { return _signalerOgReaktioner_Henvist; }
			set { _signalerOgReaktioner_Henvist = value; }
		}
		public bool SignalerOgReaktioner_DifferentieringForaeldreAndre
		{
			get { return _signalerOgReaktioner_DifferentieringForaeldreAndre; }
			set { _signalerOgReaktioner_DifferentieringForaeldreAndre = value; }
		}
		public bool SignalerOgReaktioner_Trist
		{
			get { return _signalerOgReaktioner_Trist; }
			set { _signalerOgReaktioner_Trist = value; }
		}
		public bool SignalerOgReaktioner_Pirrelig
		{
			get { return _signalerOgReaktioner_Pirrelig; }
			set { _signalerOgReaktioner_Pirrelig = value; }
		}
		public bool SignalerOgReaktioner_UroGraad
		{
			get { return _signalerOgReaktioner_UroGraad; }
			set { _signalerOgReaktioner_UroGraad = value; }
		}
		public bool SignalerOgReaktioner_Soevn
		{
			get { return _signalerOgReaktioner_Soevn; }
			set { _signalerOgReaktioner_Soevn = value; }
		}
		public bool SignalerOgReaktioner_Doegnrytme
		{
			get { return _signalerOgReaktioner_Doegnrytme; }
			set { _signalerOgReaktioner_Doegnrytme = value; }
		}
		public bool SignalerOgReaktioner_IngenBemaerkninger
		{
			get { return _signalerOgReaktioner_IngenBemaerkninger; }
			set { _signalerOgReaktioner_IngenBemaerkninger = value; }
		}
		public string KontaktOgSamspilBemaerkning
		{
			get { return _kontaktOgSamspilBemaerkning; }
			set { _kontaktOgSamspilBemaerkning = value; }
		}
		public bool KontaktOgSamspil_Andet
		{
			get { return _kontaktOgSamspil_Andet; }
			set { _kontaktOgSamspil_Andet = value; }
		}
		public bool KontaktOgSamspil_Henvist
		{
			get { return _kontaktOgSamspil_Henvist; }
			set { _kontaktOgSamspil_Henvist = value; }
		}
		public bool KontaktOgSamspil_SoeskendesReaktioner
		{
			get { return _kontaktOgSamspil_SoeskendesReaktioner; }
			set { _kontaktOgSamspil_SoeskendesReaktioner = value; }
		}
		public bool KontaktOgSamspil_SignalerOgFoelelsesMaessigeBehov
		{
			get { return _kontaktOgSamspil_SignalerOgFoelelsesMaessigeBehov; }
			set { _kontaktOgSamspil_SignalerOgFoelelsesMaessigeBehov = value; }
		}
		public bool KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov
		{
			get { return _kontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov; }
			set { _kontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov = value; }
		}
		public bool KontaktOgSamspil_BarnetsPasningOgPleje
		{
			get { return _kontaktOgSamspil_BarnetsPasningOgPleje; }
			set { _kontaktOgSamspil_BarnetsPasningOgPleje = value; }
		}
		public bool KontaktOgSamspil_IngenBemaerkninger
		{
			get { return _kontaktOgSamspil_IngenBemaerkninger; }
			set { _kontaktOgSamspil_IngenBemaerkninger = value; }
		}
		public string ErnaeringOgSpisningBemaerkning
		{
			get { return _ernaeringOgSpisningBemaerkning; }
			set { _ernaeringOgSpisningBemaerkning = value; }
		}
		public bool ErnaeringOgSpisning_Andet
		{
			get { return _ernaeringOgSpisning_Andet; }
			set { _ernaeringOgSpisning_Andet = value; }
		}
		public bool ErnaeringOgSpisning_Henvist
		{
			get { return _ernaeringOgSpisning_Henvist; }
			set { _ernaeringOgSpisning_Henvist = value; }
		}
		public bool ErnaeringOgSpisning_ProblemerMedSpisning
		{
			get { return _ernaeringOgSpisning_ProblemerMedSpisning; }
			set { _ernaeringOgSpisning_ProblemerMedSpisning = value; }
		}
		public bool ErnaeringOgSpisning_IngenBemaerkninger
		{
			get { return _ernaeringOgSpisning_IngenBemaerkninger; }
			set { _ernaeringOgSpisning_IngenBemaerkninger = value; }
		}
		public string UsOgObsBemaerkning
		{
			get { return _usOgObsBemaerkning; }
			set { _usOgObsBemaerkning = value; }
		}
		public bool UsOgObs_Henvist
		{
			get { return _usOgObs_Henvist; }
			set { _usOgObs_Henvist = value; }
		}
		public bool UsOgObs_IngenBemaerkninger
		{
			get { return _usOgObs_IngenBemaerkninger; }
			set { _usOgObs_IngenBemaerkninger = value; }
		}
		public string SidenSidstBemaerkning
		{
			get { return _sidenSidstBemaerkning; }
			set { _sidenSidstBemaerkning = value; }
		}
		public bool SidenSidstIngenBemaerkninger
		{
			get { return _sidenSidstIngenBemaerkninger; }
			set { _sidenSidstIngenBemaerkninger = value; }
		}
		public bool TilstedeVedVisitationAndre
		{
			get { return _tilstedeVedVisitationAndre; }
			set { _tilstedeVedVisitationAndre = value; }
		}
		public bool TilstedeVedVisitationFar
		{
			get { return _tilstedeVedVisitationFar; }
			set { _tilstedeVedVisitationFar = value; }
		}
		public bool TilstedeVedVisitationMor
		{
			get { return _tilstedeVedVisitationMor; }
			set { _tilstedeVedVisitationMor = value; }
		}
		public DateTime Visitationsdato
		{
			get { return _visitationsdato; }
			set { _visitationsdato = value; }
		}

		#endregion

		/// <summary>
		/// Builds the record tree from the current properties. It returns an empty array when
		/// hasChanges is false. Otherwise it returns one parent with between 7 and 35 sub-results:
		/// the six remarks and the date always appear, plus one entry for each of the 28 flags that
		/// is true. Sections are written in this order: KontaktMedBarnet, SignalerOgReaktioner,
		/// KontaktOgSamspil, ErnaeringOgSpisning, UsOgObs, SidenSidst, then the presence flags,
		/// with the date last.
		/// </summary>
		public override JournalInterventionResultObject[] getJournalInterventionResults()
		{
			// This check is the only gate, and hasChanges is not reset here, so two calls in a row
			// build two trees with the same content.
			if (hasChanges == true)
			{
				// The parent carries RESULT_TYPE and starts with an empty sub-result list, which
				// every section below appends to in turn.
				JournalInterventionResultObject jiro_ResultType = new JournalInterventionResultObject();
				jiro_ResultType.ResultType = RESULT_TYPE;
				jiro_ResultType.SubResults = new List<JournalInterventionResultObject>();

				// The remark is added whether or not text was entered. The property is passed as
				// it is, including null, and StrSimple decides how that is stored.
				var aat_KontaktMedBarnetBemaerkning = new StrSimple(ELEM_KONTAKT_MED_BARNET_BEMAERKNING, this.KontaktMedBarnetBemaerkning);
				jiro_ResultType.SubResults.Add(aat_KontaktMedBarnetBemaerkning.Result);

				// Each true flag becomes its own KlassSimple entry. With both KontaktMedBarnet
				// flags true, two TMSAJA015 entries are added, one carrying TMSAJB008B and one
				// carrying TMSAJB008A.
				if (this.KontaktMedBarnet_Henvist == true)
				{
					var aat_ElementKontaktMedBarnetHenvist = new KlassSimple(ELEM_KONTAKT_MED_BARNET__HENVIST, RESULT_KONTAKT_MED_BARNET__HENVIST);
					jiro_ResultType.SubResults.Add(aat_ElementKontaktMedBarnetHenvist.Result);
				}

				if (this.KontaktMedBarnet_IngenBemaerkninger == true)
				{
					var aat_ElementKontaktMedBarnetIngenBemaerkninger = new KlassSimple(ELEM_KONTAKT_MED_BARNET__INGEN_BEMAERKNINGER, RESULT_KONTAKT_MED_BARNET__INGEN_BEMAERKNINGER);
					jiro_ResultType.SubResults.Add(aat_ElementKontaktMedBarnetIngenBemaerkninger.Result);
				}

				// The SignalerOgReaktioner remark always goes in ahead of that section's checkbox
				// entries.
				var aat_SignalerOgReaktionerBemaerkning = new StrSimple(ELEM_SIGNALER_OG_REAKTIONER_BEMAERKNING, this.SignalerOgReaktionerBemaerkning);
				jiro_ResultType.SubResults.Add(aat_SignalerOgReaktionerBemaerkning.Result);

				// The nine SignalerOgReaktioner flags are independent of each other.
				// IngenBemaerkninger and any other box can both be true, and each true flag is
				// written as a separate TMSAJA013 entry.
				if (this.SignalerOgReaktioner_Andet == true)
				{
					var aat_ElementSignalerOgReaktionerAndet = new KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__ANDET, RESULT_SIGNALER_OG_REAKTIONER__ANDET);
					jiro_ResultType.SubResults.Add(aat_ElementSignalerOgReaktionerAndet.Result);
				}
				
				if (this.SignalerOgReaktioner_Henvist == true)
				{
					var aat_ElementSignalerOgReaktionerHenvist = new KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__HENVIST, RESULT_SIGNALER_OG_REAKTIONER__HENVIST);
					jiro_ResultType.SubResults.Add(aat_ElementSignalerOgReaktionerHenvist.Result);
				}

				if (this.SignalerOgReaktioner_DifferentieringForaeldreAndre == true)
				{
					var aat_ElementSignalerOgReaktionerDifferentieringForaeldreAndre = new KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__DIFFERENTIERING_FORAELDRE_ANDRE, RESULT_SIGNALER_OG_REAKTIONER__DIFFERENTIERING_FORAELDRE_ANDRE);
					jiro_ResultType.SubResults.Add(aat_ElementSignalerOgReaktionerDifferentieringForaeldreAndre.Result);
				}

				if (this.SignalerOgReaktioner_Trist == true)
				{
					var aat_ElementSignalerOgReaktionerTrist = new KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__TRIST, RESULT_SIGNALER_OG_REAKTIONER__TRIST);
					jiro_ResultType.SubResults.Add(aat_ElementSignalerOgReaktionerTrist.Result);
				}

				if (this.SignalerOgReaktioner_Pirrelig == true)
				{
					var aat_ElementSignalerOgReaktionerPirrelig = new KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__PIRRELIG, RESULT_SIGNALER_OG_REAKTIONER__PIRRELIG);
					jiro_ResultType.SubResults.Add(aat_ElementSignalerOgReaktionerPirrelig.Result);
				}

				if (this.SignalerOgReaktioner_UroGraad == true)
				{
					var aat_ElementSignalerOgReaktionerUroGraad = new KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__URO_GRAAD, RESULT_SIGNALER_OG_REAKTIONER__URO_GRAAD);
					jiro_ResultType.SubResults.Add(aat_ElementSignalerOgReaktionerUroGraad.Result);
				}

				if (this.SignalerOgReaktioner_Soevn == true)
				{
					var aat_ElementSignalerOgReaktionerSoevn = new KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__SOEVN, RESULT_SIGNALER_OG_REAKTIONER__SOEVN);
					jiro_ResultType.SubResults.Add(aat_ElementSignalerOgReaktionerSoevn.Result);
				}

				if (this.SignalerOgReaktioner_Doegnrytme == true)
				{
					var aat_ElementSignalerOgReaktionerDoegnrytme = new KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__DOEGNRYTME, RESULT_SIGNALER_OG_REAKTIONER__DOEGNRYTME);
					jiro_ResultType.SubResults.Add(aat_ElementSignalerOgReaktionerDoegnrytme.Result);
				}

				if (this.SignalerOgReaktioner_IngenBemaerkninger == true)
				{
					var aat_ElementSignalerOgReaktionerIngenBemaerkninger = new KlassSimple(ELEM_SIGNALER_OG_REAKTIONER__INGEN_BEMAERKNINGER, RESULT_SIGNALER_OG_REAKTIONER__INGEN_BEMAERKNINGER);
					jiro_ResultType.SubResults.Add(aat_ElementSignalerOgReaktionerIngenBemaerkninger.Result);
				}

				// The KontaktOgSamspil remark entry is always added, followed by up to seven
				// TMSAJA011 entries, one for each true flag.
				var aat_KontaktOgSamspilBemaerkning = new StrSimple(ELEM_KONTAKT_OG_SAMSPIL_BEMAERKNING, this.KontaktOgSamspilBemaerkning);
				jiro_ResultType.SubResults.Add(aat_KontaktOgSamspilBemaerkning.Result);

				if (this.KontaktOgSamspil_Andet == true)
				{
					var aat_ElementKontaktOgSamspilAndet = new KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__ANDET, RESULT_KONTAKT_OG_SAMSPIL__ANDET);
					jiro_ResultType.SubResults.Add(aat_ElementKontaktOgSamspilAndet.Result);
				}

				if (this.KontaktOgSamspil_Henvist == true)
				{
					var aat_ElementKontaktOgSamspilHenvist = new KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__HENVIST, RESULT_KONTAKT_OG_SAMSPIL__HENVIST);
					jiro_ResultType.SubResults.Add(aat_ElementKontaktOgSamspilHenvist.Result);
				}

				if (this.KontaktOgSamspil_SoeskendesReaktioner == true)
				{
					var aat_ElementKontaktOgSamspilSoeskendesReaktioner = new KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__SOESKENDES_REAKTIONER, RESULT_KONTAKT_OG_SAMSPIL__SOESKENDES_REAKTIONER);
					jiro_ResultType.SubResults.Add(aat_ElementKontaktOgSamspilSoeskendesReaktioner.Result);
				}

				if (this.KontaktOgSamspil_SignalerOgFoelelsesMaessigeBehov == true)
				{
					var aat_ElementKontaktOgSamspilSignalerOgFoelelsesMaessigeBehov = new KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__SIGNALER_OG_FOELELSES_MAESSIGE_BEHOV, RESULT_KONTAKT_OG_SAMSPIL__SIGNALER_OG_FOELELSES_MAESSIGE_BEHOV);
					jiro_ResultType.SubResults.Add(aat_ElementKontaktOgSamspilSignalerOgFoelelsesMaessigeBehov.Result);
				}

				if (this.KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov == true)
				{
					var aat_ElementKontaktOgSamspilAfpasningAfAktiviteterEfterBarnetsBehov = new KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__AFPASNING_AF_AKTIVITETER_EFTER_BARNETS_BEHOV, RESULT_KONTAKT_OG_SAMSPIL__AFPASNING_AF_AKTIVITETER_EFTER_BARNETS_BEHOV);
					jiro_ResultType.SubResults.Add(aat_ElementKontaktOgSamspilAfpasningAfAktiviteterEfterBarnetsBehov.Result);
				}

				if (this.KontaktOgSamspil_BarnetsPasningOgPleje == true)
				{
					var aat_ElementKontaktOgSamspilBarnetsPasningOgPleje = new KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__BARNETS_PASNING_OG_PLEJE, RESULT_KONTAKT_OG_SAMSPIL__BARNETS_PASNING_OG_PLEJE);
					jiro_ResultType.SubResults.Add(aat_ElementKontaktOgSamspilBarnetsPasningOgPleje.Result);
				}

				if (this.KontaktOgSamspil_IngenBemaerkninger == true)
				{
					var aat_ElementKontaktOgSamspilIngenBemaerkninger = new KlassSimple(ELEM_KONTAKT_OG_SAMSPIL__INGEN_BEMAERKNINGER, RESULT_KONTAKT_OG_SAMSPIL__INGEN_BEMAERKNINGER);
					jiro_ResultType.SubResults.Add(aat_ElementKontaktOgSamspilIngenBemaerkninger.Result);
				}

				// The ErnaeringOgSpisning remark entry is always added, followed by up to four
				// TMSAJA007 entries.
				var aat_ErnaeringOgSpisningBemaerkning = new StrSimple(ELEM_ERNAERING_OG_SPISNING_BEMAERKNING, this.ErnaeringOgSpisningBemaerkning);
				jiro_ResultType.SubResults.Add(aat_ErnaeringOgSpisningBemaerkning.Result);

				if (this.ErnaeringOgSpisning_Andet == true)
				{
					var aat_ElementErnaeringOgSpisningAndet = new KlassSimple(ELEM_ERNAERING_OG_SPISNING__ANDET, RESULT_ERNAERING_OG_SPISNING__ANDET);
					jiro_ResultType.SubResults.Add(aat_ElementErnaeringOgSpisningAndet.Result);
				}

				if (this.ErnaeringOgSpisning_Henvist == true)
				{
					var aat_ElementErnaeringOgSpisningHenvist = new KlassSimple(ELEM_ERNAERING_OG_SPISNING__HENVIST, RESULT_ERNAERING_OG_SPISNING__HENVIST);
					jiro_ResultType.SubResults.Add(aat_ElementErnaeringOgSpisningHenvist.Result);
				}

				if (this.ErnaeringOgSpisning_ProblemerMedSpisning == true)
				{
					var aat_ElementErnaeringOgSpisningProblemerMedSpisning = new KlassSimple(ELEM_ERNAERING_OG_SPISNING__PROBLEMER_MED_SPISNING, RESULT_ERNAERING_OG_SPISNING__PROBLEMER_MED_SPISNING);
					jiro_ResultType.SubResults.Add(aat_ElementErnaeringOgSpisningProblemerMedSpisning.Result);
				}

				if (this.ErnaeringOgSpisning_IngenBemaerkninger == true)
				{
					var aat_ElementErnaeringOgSpisningIngenBemaerkninger = new KlassSimple(ELEM_ERNAERING_OG_SPISNING__INGEN_BEMAERKNINGER, RESULT_ERNAERING_OG_SPISNING__INGEN_BEMAERKNINGER);
					jiro_ResultType.SubResults.Add(aat_ElementErnaeringOgSpisningIngenBemaerkninger.Result);
				}

				// The UsOgObs remark entry is always added, followed by up to two TMSAJA005
				// entries.
				var aat_UsOgObsBemaerkning = new StrSimple(ELEM_US_OG_OBS_BEMAERKNING, this.UsOgObsBemaerkning);
				jiro_ResultType.SubResults.Add(aat_UsOgObsBemaerkning.Result);

				if (this.UsOgObs_Henvist == true)
				{
					var aat_ElementUsOgObsHenvist = new KlassSimple(ELEM_US_OG_OBS__HENVIST, RESULT_US_OG_OBS__HENVIST);
					jiro_ResultType.SubResults.Add(aat_ElementUsOgObsHenvist.Result);
				}

				if (this.UsOgObs_IngenBemaerkninger == true)
				{
					var aat_ElementUsOgObsIngenBemaerkninger = new KlassSimple(ELEM_US_OG_OBS__INGEN_BEMAERKNINGER, RESULT_US_OG_OBS__INGEN_BEMAERKNINGER);
					jiro_ResultType.SubResults.Add(aat_ElementUsOgObsIngenBemaerkninger.Result);
				}

				// The SidenSidst remark entry is always added, even when the checkbox below is
				// false.
				var aat_SidenSidstBemaerkning = new StrSimple(ELEM_SIDEN_SIDST_BEMAERKNING, this.SidenSidstBemaerkning);
				jiro_ResultType.SubResults.Add(aat_SidenSidstBemaerkning.Result);

				// This checkbox is written under its own element TMSAJA003 rather than the
				// remark's element, with the single result code TMSAJB002A.
				if (this.SidenSidstIngenBemaerkninger == true)
				{
					var aat_EMCIngenBemaerkninger = new KlassSimple(ELEM_SIDEN_SIDST_INGEN_BEMAERKNINGER, RESULT_SIDEN_SIDST_NO_COMMENTS);
					jiro_ResultType.SubResults.Add(aat_EMCIngenBemaerkninger.Result);
				}

				// The presence flags have no remark entry. Andre, Far and Mor each become a
				// TMSAJA002 entry with its own result code, so all three can be present together.
				if (this.TilstedeVedVisitationAndre == true)
				{
					var aat_ElementTilstedeVedVisitationAndre = new KlassSimple(ELEM_TILSTEDE_VED_VISITATION_ANDRE, RESULT_TILSTEDE_VED_VISITATION__ANDRE);
					jiro_ResultType.SubResults.Add(aat_ElementTilstedeVedVisitationAndre.Result);
				}

				if (this.TilstedeVedVisitationFar == true)
				{
					var aat_ElementTilstedeVedVisitationFar = new KlassSimple(ELEM_TILSTEDE_VED_VISITATION_FAR, RESULT_TILSTEDE_VED_VISITATION__FAR);
					jiro_ResultType.SubResults.Add(aat_ElementTilstedeVedVisitationFar.Result);
				}

				if (this.TilstedeVedVisitationMor == true)
				{
					var aat_ElementTilstedeVedVisitationMor = new KlassSimple(ELEM_TILSTEDE_VED_VISITATION_MOR, RESULT_TILSTEDE_VED_VISITATION__MOR);
					jiro_ResultType.SubResults.Add(aat_ElementTilstedeVedVisitationMor.Result);
				}

				// The date is always added last, so a date that was never set goes out as
				// default(DateTime).
				var aat_Visitationsdato = new DateSimple(ELEM_VISITATIONSDATO, this.Visitationsdato);
				jiro_ResultType.SubResults.Add(aat_Visitationsdato.Result);


				// Return the constructed JIRO
				return new JournalInterventionResultObject[] { jiro_ResultType };
			}


			//nothing to return
			return new JournalInterventionResultObject[] { };
		}

		/// <summary>
		/// Loads the form from a record tree. Only JIRO[0] is read: a null array throws
		/// NullReferenceException and an empty array throws IndexOutOfRangeException, such as the
		/// empty result getJournalInterventionResults gives without changes. Remarks and the date
		/// are overwritten only when their entry is present. Flags are only ever set to true, never
		/// to false, so a flag that was already true stays true and an absent entry leaves its
		/// property untouched.
		/// </summary>
		public override void setFromResult(JournalInterventionResultObject[] JIRO)
		{
			// Sorting uses InterventionResultSorter. Flags end up the same in any order, but if a
			// remark or date element appears twice, the later entry after sorting wins.
			List<JournalInterventionResultObject> JIROsubresult = JIRO[0].SubResults;
			JIROsubresult.Sort(new InterventionResultSorter());

			// Each entry is matched by its ResultType. Every code compared in this loop is
			// distinct, so an entry can match at most one branch, even where a plain if starts a
			// new chain instead of continuing with else if.
			foreach (JournalInterventionResultObject jiro in JIROsubresult)
			{
				if (jiro.ResultType == ELEM_KONTAKT_MED_BARNET_BEMAERKNING)
				{
					// Remark entries are read back through StrSimple.StringValue, the reverse of
					// how getJournalInterventionResults wrote them.
					KontaktMedBarnetBemaerkning = (new StrSimple(jiro)).StringValue;
				}
				else if (jiro.ResultType == ELEM_KONTAKT_MED_BARNET__HENVIST)
				{
					// For a TMSAJA015 entry, the result code decides which of the two
					// KontaktMedBarnet flags is set. Any other code is ignored, and the entry is
					// wrapped in KlassSimple again for the second comparison.
					if ((new KlassSimple(jiro)).KlassIdValue == RESULT_KONTAKT_MED_BARNET__HENVIST)
					{
						this.KontaktMedBarnet_Henvist = true;
					}
					else if ((new KlassSimple(jiro)).KlassIdValue == RESULT_KONTAKT_MED_BARNET__INGEN_BEMAERKNINGER)
					{
						this.KontaktMedBarnet_IngenBemaerkninger = true;
					}
				}
				else if (jiro.ResultType == ELEM_SIGNALER_OG_REAKTIONER_BEMAERKNING)
				{
					// The SignalerOgReaktioner remark is assigned here. A later entry with the
					// same element would replace it.
					SignalerOgReaktionerBemaerkning = (new StrSimple(jiro)).StringValue;
				}
				// A TMSAJA013 entry has its code compared against all nine SignalerOgReaktioner
				// codes. For example, TMSAJB007F sets only SignalerOgReaktioner_Trist, and a code
				// not in the list sets nothing.
				if (jiro.ResultType == ELEM_SIGNALER_OG_REAKTIONER__HENVIST)
				{
					string val = (new KlassSimple(jiro)).KlassIdValue;
					if (val == RESULT_SIGNALER_OG_REAKTIONER__ANDET)
						this.SignalerOgReaktioner_Andet = true;
					if (val == RESULT_SIGNALER_OG_REAKTIONER__HENVIST)
						this.SignalerOgReaktioner_Henvist = true;
					if (val == RESULT_SIGNALER_OG_REAKTIONER__DIFFERENTIERING_FORAELDRE_ANDRE)
						this.SignalerOgReaktioner_DifferentieringForaeldreAndre = true;
					if (val == RESULT_SIGNALER_OG_REAKTIONER__TRIST)
						this.SignalerOgReaktioner_Trist = true;
					if (val == RESULT_SIGNALER_OG_REAKTIONER__PIRRELIG)
						this.SignalerOgReaktioner_Pirrelig = true;
					if (val == RESULT_SIGNALER_OG_REAKTIONER__URO_GRAAD)
						this.SignalerOgReaktioner_UroGraad = true;
					if (val == RESULT_SIGNALER_OG_REAKTIONER__SOEVN)
						this.SignalerOgReaktioner_Soevn = true;
					if (val == RESULT_SIGNALER_OG_REAKTIONER__DOEGNRYTME)
						this.SignalerOgReaktioner_Doegnrytme = true;
					if (val == RESULT_SIGNALER_OG_REAKTIONER__INGEN_BEMAERKNINGER)
						this.SignalerOgReaktioner_IngenBemaerkninger= true;
				}
				else if (jiro.ResultType == ELEM_KONTAKT_OG_SAMSPIL_BEMAERKNING)
				{
					// The KontaktOgSamspil remark is read through StrSimple in the same way as the
					// other remarks.
					KontaktOgSamspilBemaerkning = (new StrSimple(jiro)).StringValue;
				}
				// A TMSAJA011 entry is compared against the seven KontaktOgSamspil codes. For
				// example, TMSAJB006E sets KontaktOgSamspil_SoeskendesReaktioner.
				if (jiro.ResultType == ELEM_KONTAKT_OG_SAMSPIL__HENVIST)
				{
					string val = (new KlassSimple(jiro)).KlassIdValue;
					if (val == RESULT_KONTAKT_OG_SAMSPIL__ANDET)
						this.KontaktOgSamspil_Andet = true;
					if (val == RESULT_KONTAKT_OG_SAMSPIL__HENVIST)
						this.KontaktOgSamspil_Henvist = true;
					if (val == RESULT_KONTAKT_OG_SAMSPIL__SOESKENDES_REAKTIONER)
						this.KontaktOgSamspil_SoeskendesReaktioner = true;
					if (val == RESULT_KONTAKT_OG_SAMSPIL__SIGNALER_OG_FOELELSES_MAESSIGE_BEHOV)
						this.KontaktOgSamspil_SignalerOgFoelelsesMaessigeBehov = true;
					if (val == RESULT_KONTAKT_OG_SAMSPIL__AFPASNING_AF_AKTIVITETER_EFTER_BARNETS_BEHOV)
						this.KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov = true;
					if (val == RESULT_KONTAKT_OG_SAMSPIL__BARNETS_PASNING_OG_PLEJE)
						this.KontaktOgSamspil_BarnetsPasningOgPleje = true;
					if (val == RESULT_KONTAKT_OG_SAMSPIL__INGEN_BEMAERKNINGER)
						this.KontaktOgSamspil_IngenBemaerkninger = true;
				}
				else if (jiro.ResultType == ELEM_ERNAERING_OG_SPISNING_BEMAERKNING)
				{
					// The ErnaeringOgSpisning remark is read through StrSimple.
					ErnaeringOgSpisningBemaerkning = (new StrSimple(jiro)).StringValue;
				}
				// A TMSAJA007 entry is compared against the four ErnaeringOgSpisning codes. For
				// example, TMSAJB004B sets ErnaeringOgSpisning_ProblemerMedSpisning.
				if (jiro.ResultType == ELEM_ERNAERING_OG_SPISNING__HENVIST)
				{
					string val = (new KlassSimple(jiro)).KlassIdValue;
					if (val == RESULT_ERNAERING_OG_SPISNING__ANDET)
						this.ErnaeringOgSpisning_Andet = true;
					if (val == RESULT_ERNAERING_OG_SPISNING__HENVIST)
						this.ErnaeringOgSpisning_Henvist = true;
					if (val == RESULT_ERNAERING_OG_SPISNING__PROBLEMER_MED_SPISNING)
						this.ErnaeringOgSpisning_ProblemerMedSpisning = true;
					if (val == RESULT_ERNAERING_OG_SPISNING__INGEN_BEMAERKNINGER)
						this.ErnaeringOgSpisning_IngenBemaerkninger = true;
				}
				else if (jiro.ResultType == ELEM_US_OG_OBS_BEMAERKNING)
				{
					// The UsOgObs remark is read through StrSimple.
					UsOgObsBemaerkning = (new StrSimple(jiro)).StringValue;
				}
				// A TMSAJA005 entry sets UsOgObs_Henvist for TMSAJB003B or
				// UsOgObs_IngenBemaerkninger for TMSAJB003A; any other code does nothing.
				if (jiro.ResultType == ELEM_US_OG_OBS__HENVIST)
				{
					string val = (new KlassSimple(jiro)).KlassIdValue;
					if (val == RESULT_US_OG_OBS__HENVIST)
						this.UsOgObs_Henvist = true;
					if (val == RESULT_US_OG_OBS__INGEN_BEMAERKNINGER)
						this.UsOgObs_IngenBemaerkninger = true;
				}
				else if (jiro.ResultType == ELEM_SIDEN_SIDST_BEMAERKNING)
				{
					// The SidenSidst remark is read from its own element, TMSAJA004.
					SidenSidstBemaerkning = (new StrSimple(jiro)).StringValue;
				}
				else if (jiro.ResultType == ELEM_SIDEN_SIDST_INGEN_BEMAERKNINGER && (new KlassSimple(jiro)).KlassIdValue == RESULT_SIDEN_SIDST_NO_COMMENTS)
				{
					// Reached only when the element is TMSAJA003 and the code is TMSAJB002A. A
					// TMSAJA003 entry with any other code is skipped.
					this.SidenSidstIngenBemaerkninger = true;
				}
				// Each TMSAJA002 entry sets exactly one presence flag, chosen by its result code.
				// Three entries are needed to restore Andre, Far and Mor together.
				if (jiro.ResultType == ELEM_TILSTEDE_VED_VISITATION_ANDRE)
				{
					string val = (new KlassSimple(jiro)).KlassIdValue;
					if (val == RESULT_TILSTEDE_VED_VISITATION__ANDRE)
						this.TilstedeVedVisitationAndre = true;
					if (val == RESULT_TILSTEDE_VED_VISITATION__FAR)
						this.TilstedeVedVisitationFar = true;
					if (val == RESULT_TILSTEDE_VED_VISITATION__MOR)
						this.TilstedeVedVisitationMor = true;
				}
				else if (jiro.ResultType == ELEM_VISITATIONSDATO)
				{
					// The visit date is read back through DateSimple.DateValue. Without this
					// entry, Visitationsdato keeps its earlier value.
					Visitationsdato = (new DateSimple(jiro)).DateValue;
				}
			}
			// Clearing hasChanges means a freshly loaded form gives an empty array from
			// getJournalInterventionResults until hasChanges is set true again.
			this.hasChanges = false;
		}
	}
}
