/*
 * Turns one pregnancy visit record into an export row, either as one delimited string
 * (genSchemaLine) or as named CSV columns (genSchemaCsv). Both entry points take the last
 * pregnancy schema from the supplied list. They then call the section writers in the same fixed
 * order: visit date and initials, who was present, mother's CPR, the child's municipality code,
 * previous pregnancies and births, planned birthplace, contacts, the current pregnancy, the
 * mother's mental state, expectations and family conditions. Each section has a string writer and
 * a Csv twin. The string writers write fixed default fields when no schema exists, while the Csv
 * twins always add the same named columns.
 */
using System;
using System.Text;
using System.Reflection;
using PrireRel;
using PrireRel.General;
using PrireRel.ObdeRa;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.ChildDetails.DL;

using System.Collections;
using PrireRel.ObdeRa.Parent.BM.PregnancySchema;

namespace PrireRel.ObdeRa.Export
{
	/// <summary>
	/// Derives from ExportSchema, which supplies separator and the handleBool, handleString,
	/// handleChoices, handleIntNullableValueProper, generateFalse and GetDentistInitials helpers
	/// that the section writers share.
	/// </summary>
	public class graviditetsbesoegSchema : ExportSchema
	{
		/// <summary>
		/// Logger named after the declaring type; it receives debug progress from both entry points
		/// and warnings from the planned-birthplace lookups.
		/// </summary>
		log4net.ILog log;
		#region constructor

		public graviditetsbesoegSchema()
		{
			log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
		}
		#endregion
		#region StaticStuff

		/// <summary>
		/// genHeader writes this value as its first field, followed by ObdeRaId.
		/// </summary>
		public static string SchemaVersion
		{
			get { return "1"; }
		}

		public static string SchemaTitel {
			get { return "Graviditetsbesøg"; }
		}
		public static string ObdeRaId {
			get { return "4";  }
		}

		#endregion
		/// <summary>
		///         <para>
		///             This method provides the Graviditetsbesoegs partial schema, 
		///             This schema is used in a number of predifined export formats        
		///             </para>
		///     
		/// </summary>
		/// <returns>
		///     A schema string
		/// </returns>
		public string genSchemaLine(ChildObject c, PrireRel.ObdeRa.Parent.DL.ParentObject mother, ArrayList pregnacySchemas)
		{
			StringBuilder sb = new StringBuilder("");
			// ps stays null when the list is null or empty, and every section writer then writes
			// its defaults for a missing schema.
			PregnancyJournalSchemaDataObject ps = null;

			if (c != null)
			{
				log.Debug("Der er et barn med en fødselsdagsdato");
			}

			if (pregnacySchemas != null)
			{
				log.Debug("Der er udfyldt graviditetsskemaer");

				// Only the last element survives the loop; the typed foreach casts each item, so
				// an element of any other type throws InvalidCastException.
				foreach (PregnancyJournalSchemaDataObject p in pregnacySchemas)
				{
					ps = p;
				}
			}

			// The append order fixes the column order of the export line, and genSchemaCsv calls
			// the matching Csv writers in the same order, so a new section has to be added at the
			// same position in both methods.
			sb.Append(genBesoegsDatoAndLogin(ps));
			log.Debug("genBesoegsDato - done");

			sb.Append(genTilstede(ps));
			log.Debug("genTilstede - done");

			// The CPR comes from the mother argument, so a null mother still yields an empty field
			// rather than an exception.
			sb.Append(genMorsCPR(mother));
			log.Debug("genBarnCPR - done");

			// The child is used only here, to look up its details for the municipality code.
			sb.Append(genKommuneNr(c));
			log.Debug("genKommuneNr - done");

			sb.Append(genTidligereGraviditeter(ps));
			log.Debug("genTidligereGraviditeter - done");
			sb.Append(genTidligereFoedsler(ps));
			log.Debug("genTidligereFoedsler - done");
			sb.Append(genFoedselFoedested(ps));
			log.Debug("genFoedselFoedested - done");

			sb.Append(genKontakterIGraviditeten(ps));
			log.Debug("genKontakterIGraviditeten - done");
			sb.Append(genGraviditet(ps));
			log.Debug("genGraviditet - done");
			sb.Append(genMorsPsykiskeTilstand(ps));
			log.Debug("generateMotherMentalCondition - done");

			sb.Append(genForventningerTilBarnetOgForældrerollen(ps));
			log.Debug("genForventningerTilBarnetOgForældrerollen - done");
			sb.Append(genFamilieforhold(ps));
			log.Debug("genFamilieforhold - done");

			return sb.ToString();
		}

		public CsvRowData genSchemaCsv(ChildObject c, PrireRel.ObdeRa.Parent.DL.ParentObject mother, ArrayList pregnacySchemas)
		{
			var rowData = new CsvRowData();
			// Same selection as in genSchemaLine: the last schema in the list wins, and an empty
			// or null list leaves ps null.
			PregnancyJournalSchemaDataObject ps = null;
			if (c != null)
			{
				log.Debug("Der er et barn med en fødselsdagsdato");
			}

			if (pregnacySchemas != null)
			{
				log.Debug("Der er udfyldt graviditetsskemaer");

				foreach (PregnancyJournalSchemaDataObject p in pregnacySchemas)
				{
					ps = p;
				}
			}

			// Each Csv writer returns its own small row, which AddMultiple merges into rowData in
			// call order; that order gives the column order of the CSV export.
			rowData.AddMultiple(genBesoegsDatoAndLoginCsv(ps));
			log.Debug("genBesoegsDato - done");

			rowData.AddMultiple(genTilstedeCsv(ps));
			log.Debug("genTilstede - done");

			rowData.AddMultiple(genMorsCPRCsv(mother));
			log.Debug("genBarnCPR - done");

			rowData.AddMultiple(genKommuneNrCsv(c));
			log.Debug("genKommuneNr - done");

			rowData.AddMultiple(genTidligereGraviditeterCsv(ps));
			log.Debug("genTidligereGraviditeter - done");
			rowData.AddMultiple(genTidligereFoedslerCsv(ps));
			log.Debug("genTidligereFoedsler - done");
			rowData.AddMultiple(genFoedselFoedestedCsv(ps));
			log.Debug("genFoedselFoedested - done");

			rowData.AddMultiple(genKontakterIGraviditetenCsv(ps));
			log.Debug("genKontakterIGraviditeten - done");
			rowData.AddMultiple(genGraviditetCsv(ps));
			log.Debug("genGraviditet - done");
			rowData.AddMultiple(genMorsPsykiskeTilstandCsv(ps));
			log.Debug("generateMotherMentalCondition - done");

			rowData.AddMultiple(genForventningerTilBarnetOgForældrerollenCsv(ps));
			log.Debug("genForventningerTilBarnetOgForældrerollen - done");
			rowData.AddMultiple(genFamilieforholdCsv(ps));
			log.Debug("genFamilieforhold - done");

			return rowData;
		}

		public string genHeader()
		{
			string tmpStr = "";
			// With a separator s, the header reads "1s4s": the schema version field, then the
			// ObdeRaId field.
			tmpStr += SchemaVersion + separator;
			tmpStr += ObdeRaId + separator;

			return tmpStr;
		}

		public string genBarnCPR(ChildObject c)
		{
			string tmpStr = "";
			// A null child yields an empty field, because only the separator is appended.
			if (c != null)
			{
				tmpStr += handleString(c.Cpr, "");
			}
			tmpStr += separator;
			return tmpStr;
		}

		public string genTilstede(PregnancyJournalSchemaDataObject ps)
		{
			string tmpStr = "";

			// The three presence flags (mother, father, others) are written in this fixed order.
			if (ps != null)
			{
				tmpStr += handleBool(ps.TilStedeMor);		//1
				tmpStr += handleBool(ps.TilStedeFar);		//2
				tmpStr += handleBool(ps.TilStedeAndre);		//3
			}
			else
			{
				// Without a schema, three "0" fields are written, one per presence flag, each
				// followed by the separator.
				tmpStr += "0" + separator;
				tmpStr += "0" + separator;
				tmpStr += "0" + separator;
			}
			return tmpStr;
		}

		public CsvRowData genTilstedeCsv(PregnancyJournalSchemaDataObject ps)
		{
			var rowData = new CsvRowData();
			// The null-conditional access passes null for every flag when ps is null, and the
			// three columns are still added.
			rowData.AddValue("Til stede: mor", handleBool(ps?.TilStedeMor));
			rowData.AddValue("Til stede: far", handleBool(ps?.TilStedeFar));
			rowData.AddValue("Til stede: andre", handleBool(ps?.TilStedeAndre));
			return rowData;
		}

		public string genBesoegsDatoAndLogin(PregnancyJournalSchemaDataObject ps)
		{
			string tmpStr = "";

			if (ps != null)
			{

				// The date is written as two-digit day, two-digit month and four-digit year with
				// no separators, followed by the initials resolved from DocumentedBy.
				tmpStr += ps.DokumenteretDato.ToString("ddMMyyyy") + separator;		//1
				tmpStr += GetDentistInitials(ps.DocumentedBy.ToString()) + separator;			//2
			}
			else {
				// Two empty fields stand in for date and initials.
				tmpStr += separator + separator;
			}

			return tmpStr;
		}

		public CsvRowData genBesoegsDatoAndLoginCsv(PregnancyJournalSchemaDataObject ps)
		{
			var rowData = new CsvRowData();
			// A null ps gives empty strings for both columns instead of calling the date and
			// initials helpers.
			rowData.AddValue("Dato", ps == null ? string.Empty : ps.DokumenteretDato.ToString("ddMMyyyy"));
			rowData.AddValue("Initials", ps == null ? string.Empty : GetDentistInitials(ps.DocumentedBy));
			return rowData;
		}


		public string genMorsCPR(PrireRel.ObdeRa.Parent.DL.ParentObject mother)
		{
			string tmpStr = "";
			if (mother != null)
			{
				// The CPR goes through handleString with an empty string as its second argument.
				tmpStr += handleString(mother.Cpr, "");			//1
			}
			tmpStr += separator;
			return tmpStr;
		}

		public CsvRowData genMorsCPRCsv(PrireRel.ObdeRa.Parent.DL.ParentObject mother)
		{
			var rowData = new CsvRowData();
			// mother?.Cpr passes null to handleString when there is no mother, and the column is
			// still added.
			rowData.AddValue("Cpr", handleString(mother?.Cpr, ""));
			return rowData;
		}

		public string genKommuneNr(ChildObject c)
		{
			// The child details are fetched by ChildId in string form through the shared data
			// manager and cast explicitly, so a returned object of another type throws
			// InvalidCastException. No lookup happens for a null child.
			ChildDetailsObject cd = c == null ? null : (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
			string tmpStr = "";
			if (c != null)
			{
				// cd?.HomeCountyCode is null when the lookup returned nothing, and "999" is passed
				// as the helper's second argument alongside it.
				tmpStr += handleIntNullableValueProper(cd?.HomeCountyCode, "999");
			}
			else {
				// Without a child, only a separator is written.
				tmpStr += separator;
			}
			return tmpStr;
		}

		public CsvRowData genKommuneNrCsv(ChildObject c)
		{
			// Same lookup as genKommuneNr, but the column is always added, with a null code when
			// the child or its details are absent.
			var childDetails = c == null ? null : (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
			var rowData = new CsvRowData();
			rowData.AddValue("Kommune Nr", handleIntNullableValueProper(childDetails?.HomeCountyCode, "999"));
			return rowData;
		}

		public string genTidligereGraviditeter(PregnancyJournalSchemaDataObject ps)
		{
			string tmpStr = "";
			if (ps != null)
			{
				// Previous pregnancies are encoded through handleChoices with the codes 1, 2, 3
				// and 0, followed by four complication flags written as 1 or 0.
				tmpStr += handleChoices(ps.PreviousPregnancies, "1", "2", "3", "0");
				tmpStr += handleBool(ps.TidligereGraviditeterIngenKomplikationer, "1", "0");
				tmpStr += handleBool(ps.TidligereGraviditeterFysiskeKomplikationer, "1", "0");
				tmpStr += handleBool(ps.TidligereGraviditeterPsykiskeKomplikationer, "1", "0");
				tmpStr += handleBool(ps.TidligereGraviditeterAndet, "1", "0");
			}
			else {
				// The count 5 matches the one choice and the four flags written when a schema is
				// present.
				tmpStr = generateFalse(5);
			}
			return tmpStr;
		}

		public CsvRowData genTidligereGraviditeterCsv(PregnancyJournalSchemaDataObject ps)
		{
			var rowData = new CsvRowData();
			rowData.AddValue("Tidligere graviditeter", handleChoices(ps?.PreviousPregnancies, "1", "2", "3", "0"));
			rowData.AddValue("Ingen bemærkninger til tidligere graviditeter", handleBool(ps?.TidligereGraviditeterIngenKomplikationer, "1", "0"));
			rowData.AddValue("Fysiske komplikationer", handleBool(ps?.TidligereGraviditeterFysiskeKomplikationer, "1", "0"));
			rowData.AddValue("Psykiske komplikationer", handleBool(ps?.TidligereGraviditeterPsykiskeKomplikationer, "1", "0"));
			rowData.AddValue("Andet", handleBool(ps?.TidligereGraviditeterAndet, "1", "0"));
			return rowData;
		}

		public string genTidligereFoedsler(PregnancyJournalSchemaDataObject ps)
		{
			string tmpStr = "";
			if (ps != null)
			{
				// Same layout as previous pregnancies: one choice coded 1, 2, 3 or 0, then four
				// flags written as 1 or 0.
				tmpStr += handleChoices(ps.PreviousBirths, "1", "2", "3", "0");
				tmpStr += handleBool(ps.TidligereFoedslerIngenKomplikationer, "1", "0");
				tmpStr += handleBool(ps.TidligereFoedslerKomplikationer, "1", "0");
				tmpStr += handleBool(ps.TidligereFoedslerHarMistetBarn, "1", "0");
				tmpStr += handleBool(ps.TidligereFoedslerAndet, "1", "0");
			}
			else {
				// Five default fields, one for the choice and one for each of the four flags.
				tmpStr = generateFalse(5);
			}
			return tmpStr;
		}

		public CsvRowData genTidligereFoedslerCsv(PregnancyJournalSchemaDataObject ps)
		{
			var rowData = new CsvRowData();
			rowData.AddValue("Tidligere fødsler", handleChoices(ps?.PreviousBirths, "1", "2", "3", "0"));
			rowData.AddValue("Ingen bemærkninger til tidligere fødsler", handleBool(ps?.TidligereFoedslerIngenKomplikationer, "1", "0"));
			rowData.AddValue("Komplikationer", handleBool(ps?.TidligereFoedslerKomplikationer, "1", "0"));
			rowData.AddValue("Har mistet barn", handleBool(ps?.TidligereFoedslerHarMistetBarn, "1", "0"));
			rowData.AddValue("Andet", handleBool(ps?.TidligereFoedslerAndet, "1", "0"));
			return rowData;
		}

		public string genFoedselFoedested(PregnancyJournalSchemaDataObject ps)
		{
			string tmpStr = "";
			string name = "";

			if (ps != null)
			{
				// A stored value of "0" skips the lookup, so the hospital name field stays empty.
				if (ps.AktuelGraviditetPlanlagtFoedested != "0")
				{
					name = ps.AktuelGraviditetPlanlagtFoedested;
					// The stored value is translated through the "hospitalName" keyword list. If
					// the keyword list cannot be found, or the text it gives is null or empty, a
					// warning is logged and an empty name is written instead.
					Keyword keyword = DataManagerFactory.keywordManager.GetKeyword("hospitalName");
					if (keyword != null)
					{
						name = keyword.GetItemText(name);
						if (string.IsNullOrEmpty(name))
						{
							log.WarnFormat("Hospital name resolved as null or empty. Check hospitalName keyword for value {0}", ps.AktuelGraviditetPlanlagtFoedested);
							name = "";
						}
					}
					else
					{
						log.Warn("Unable to resolve name of hospital, missing keyword : hospitalName");
						name = "";
					}
				}


				// The name field is always written for a present schema, even when empty, so the
				// birthplace type that follows keeps its position.
				tmpStr += name + separator;

				// Home is checked before clinic, so a record with both flags set is written as
				// "1"; neither flag gives "0".
				if (ps.AktuelGraviditetPlanlagtFoedestedHjemme)
				{
					tmpStr += "1" + separator;
				}
				else if (ps.AktuelGraviditetPlanlagtFoedestedKlinik)
				{
					tmpStr += "2" + separator;
				}
				else {
					tmpStr += "0" + separator;
				}
			}
			else {
				// Without a schema, an empty name field and type "0" are written.
				tmpStr += separator;
				tmpStr += "0" + separator;
			}

			return tmpStr;
		}

		public CsvRowData genFoedselFoedestedCsv(PregnancyJournalSchemaDataObject ps)
		{
			var rowData = new CsvRowData();
			var hospitalName = string.Empty;

			if (ps != null)
			{
				// Same "0" rule and keyword lookup as genFoedselFoedested, but here the text
				// returned by GetItemText is kept as it is after the warning is logged.
				if (ps.AktuelGraviditetPlanlagtFoedested != "0")
				{
					hospitalName = ps.AktuelGraviditetPlanlagtFoedested;
					var keyword = DataManagerFactory.keywordManager.GetKeyword("hospitalName");
					if (keyword != null)
					{
						hospitalName = keyword.GetItemText(hospitalName);
						if (string.IsNullOrEmpty(hospitalName))
						{
							log.WarnFormat("Hospital name resolved as null or empty. Check hospitalName keyword for value {0}", ps.AktuelGraviditetPlanlagtFoedested);
						}
					}
					else
					{
						log.Warn("Unable to resolve name of hospital, missing keyword : hospitalName");
					}
				}
			}

			var type = "0";
			// Comparing with true treats a null ps as false, so a missing schema ends with type
			// "0"; home again wins over clinic.
			if (ps?.AktuelGraviditetPlanlagtFoedestedHjemme == true)
			{
				type = "1";
			}
			else if (ps?.AktuelGraviditetPlanlagtFoedestedKlinik == true)
			{
				type = "2";
			}

			rowData.AddValue("HospitalName", hospitalName);
			rowData.AddValue("Type", type);
			return rowData;
		}

		public string genKontakterIGraviditeten(PregnancyJournalSchemaDataObject ps)
		{
			string tmpStr = "";
			if (ps != null)
			{
				// Six contact flags, each written as 1 or 0 in this fixed order.
				tmpStr += handleBool(ps.AktuelGraviditetKontakterJordmoder, "1", "0");
				tmpStr += handleBool(ps.AktuelGraviditetKontakterEgenLaege, "1", "0");
				tmpStr += handleBool(ps.AktuelGraviditetKontakterSpeciallaege, "1", "0");
				tmpStr += handleBool(ps.AktuelGraviditetKontakterSagsbehandler, "1", "0");
				tmpStr += handleBool(ps.AktuelGraviditetKontakterDeltagetIForaeldreforberedelse, "1", "0");
				tmpStr += handleBool(ps.AktuelGraviditetKontakterAndreKontakter, "1", "0");
			}
			else {
				// Six default fields, matching the six contact flags above.
				tmpStr += generateFalse(6);
			}
			return tmpStr;
		}

		public CsvRowData genKontakterIGraviditetenCsv(PregnancyJournalSchemaDataObject ps)
		{
			var rowData = new CsvRowData();
			// A null ps passes null for each flag, and all six contact columns are still added.
			rowData.AddValue("Jordemoder", handleBool(ps?.AktuelGraviditetKontakterJordmoder, "1", "0"));
			rowData.AddValue("Egen læge", handleBool(ps?.AktuelGraviditetKontakterEgenLaege, "1", "0"));
			rowData.AddValue("Speciallæge", handleBool(ps?.AktuelGraviditetKontakterSpeciallaege, "1", "0"));
			rowData.AddValue("Sagsbehandler", handleBool(ps?.AktuelGraviditetKontakterSagsbehandler, "1", "0"));
			rowData.AddValue("Deltaget i forældreforberedelse", handleBool(ps?.AktuelGraviditetKontakterDeltagetIForaeldreforberedelse, "1", "0"));
			rowData.AddValue("Andre", handleBool(ps?.AktuelGraviditetKontakterAndreKontakter, "1", "0"));
			return rowData;
		}

		public string genGraviditet(PregnancyJournalSchemaDataObject ps)
		{
			string tmpStr = "";
			if (ps != null)
			{
				// The four current-pregnancy flags use handleBool with no explicit values, unlike
				// the 1/0 sections above.
				tmpStr += handleBool(ps.AktuelGraviditetIngenKomplikationer);
				tmpStr += handleBool(ps.AktuelGraviditetKomplikationer);
				tmpStr += handleBool(ps.AktuelGraviditetForaeldrenesOplevelseAfGraviditeten);
				tmpStr += handleBool(ps.AktuelGraviditetAndet);
			}
			else {
				// Four default fields, one per flag written when a schema is present.
				tmpStr = generateFalse(4);
			}
			return tmpStr;
		}

		public CsvRowData genGraviditetCsv(PregnancyJournalSchemaDataObject ps)
		{
			var rowData = new CsvRowData();
			rowData.AddValue("Ingen bemærkninger", handleBool(ps?.AktuelGraviditetIngenKomplikationer));
			rowData.AddValue("Komplikationer", handleBool(ps?.AktuelGraviditetKomplikationer));
			rowData.AddValue("Forældrenes oplevelse af graviditeten", handleBool(ps?.AktuelGraviditetForaeldrenesOplevelseAfGraviditeten));
			rowData.AddValue("Andet", handleBool(ps?.AktuelGraviditetAndet));
			return rowData;
		}


		public string genMorsPsykiskeTilstand(PregnancyJournalSchemaDataObject ps)
		{

			var tmpStr = "";
			if (ps != null)
			{
				// Six mental-state flags, written in the same order as the Csv twin's columns.
				tmpStr += handleBool(ps.MorsPsykiskeTilstandIngenBemaerkninger);
				tmpStr += handleBool(ps.MorsPsykiskeTilstandKedAfDetTrist);
				tmpStr += handleBool(ps.MorsPsykiskeTilstandAngst);
				tmpStr += handleBool(ps.MorsPsykiskeTilstandSoevnproblemer);
				tmpStr += handleBool(ps.MorsPsykiskeTilstandBangeForFoedslen);
				tmpStr += handleBool(ps.MorsPsykiskeTilstandAndet);
			}
			else {
				// Six default fields keep the position of the sections that follow.
				tmpStr = generateFalse(6);
			}

			return tmpStr;
		}

		public CsvRowData genMorsPsykiskeTilstandCsv(PregnancyJournalSchemaDataObject ps)
		{
			var rowData = new CsvRowData();
			rowData.AddValue("Psykisk tilstand: ingen bemærkninger", handleBool(ps?.MorsPsykiskeTilstandIngenBemaerkninger));
			rowData.AddValue("Psykisk tilstand: ked af det/trist", handleBool(ps?.MorsPsykiskeTilstandKedAfDetTrist));
			rowData.AddValue("Psykisk tilstand: angst", handleBool(ps?.MorsPsykiskeTilstandAngst));
			rowData.AddValue("Psykisk tilstand: søvnproblemer", handleBool(ps?.MorsPsykiskeTilstandSoevnproblemer));
			rowData.AddValue("Psykisk tilstand: bange for fødslen", handleBool(ps?.MorsPsykiskeTilstandBangeForFoedslen));
			rowData.AddValue("Psykisk tilstand: andet", handleBool(ps?.MorsPsykiskeTilstandAndet));
			return rowData;
		}

		public string genForventningerTilBarnetOgForældrerollen(PregnancyJournalSchemaDataObject ps)
		{
			var tmpStr = "";
			if (ps != null)
			{
				// Six expectation flags, in the same order as the Csv twin's columns.
				tmpStr += handleBool(ps.ForventningerIngenBemaerkninger);
				tmpStr += handleBool(ps.ForventningerTilForaeldrerollen);
				tmpStr += handleBool(ps.ForventningerForaeldrenesOpvaekst);
				tmpStr += handleBool(ps.ForventningerForventningerTilBarnet);
				tmpStr += handleBool(ps.ForventningerAmning);
				tmpStr += handleBool(ps.ForventningerAndet);
			}
			else {
				// Six default fields, matching the six expectation flags.
				tmpStr = generateFalse(6);
			}

			return tmpStr;
		}

		public CsvRowData genForventningerTilBarnetOgForældrerollenCsv(PregnancyJournalSchemaDataObject ps)
		{
			var rowData = new CsvRowData();
			rowData.AddValue("Ingen bemærkninger", handleBool(ps?.ForventningerIngenBemaerkninger));
			rowData.AddValue("Forventninger til forældrerollen", handleBool(ps?.ForventningerTilForaeldrerollen));
			rowData.AddValue("Forældrenes opvækst", handleBool(ps?.ForventningerForaeldrenesOpvaekst));
			rowData.AddValue("Forventninger til barnet", handleBool(ps?.ForventningerForventningerTilBarnet));
			rowData.AddValue("Amning", handleBool(ps?.ForventningerAmning));
			rowData.AddValue("Andet", handleBool(ps?.ForventningerAndet));
			return rowData;
		}

		public string genFamilieforhold(PregnancyJournalSchemaDataObject ps)
		{
			var tmpStr = "";
			if (ps != null)
			{
				// Six family-condition flags; this is the last section of the export line.
				tmpStr += handleBool(ps.FamilieforholdIngenBemaerkninger);
				tmpStr += handleBool(ps.FamilieforholdMistetNaertstaaende);
				tmpStr += handleBool(ps.FamilieforholdHarAnbragtBarn);
				tmpStr += handleBool(ps.FamilieforholdSaerligeLivsvilkaar);
				tmpStr += handleBool(ps.FamilieforholdNetvaerk);
				tmpStr += handleBool(ps.FamilieforholdAndet);
			}
			else {
				// Six default fields, matching the six family-condition flags above.
				tmpStr = generateFalse(6);
			}

			return tmpStr;
		}

		public CsvRowData genFamilieforholdCsv(PregnancyJournalSchemaDataObject ps)
		{
			var rowData = new CsvRowData();
			// A null ps passes null for each flag, and the six columns are still added, ending the
			// CSV row.
			rowData.AddValue("Ingen bemærkninger", handleBool(ps?.FamilieforholdIngenBemaerkninger));
			rowData.AddValue("Mistet nærtstående", handleBool(ps?.FamilieforholdMistetNaertstaaende));
			rowData.AddValue("FamilieforholdHarAnbragtBarn", handleBool(ps?.FamilieforholdHarAnbragtBarn));
			rowData.AddValue("FamilieforholdSaerligeLivsvilkaar", handleBool(ps?.FamilieforholdSaerligeLivsvilkaar));
			rowData.AddValue("FamilieforholdNetvaerk", handleBool(ps?.FamilieforholdNetvaerk));
			rowData.AddValue("FamilieforholdAndet", handleBool(ps?.FamilieforholdAndet));
			return rowData;
		}
	}
}
