/*
 * Builds one export row of examination and observation data for a child. The row comes either as a
 * single delimited string (genSchemaLine) or as labelled CsvRowData values (genSchemaCsv). A row
 * starts with the a1 visit's date and investigator initials, then the child's Cpr and home county
 * code, then blocks of a1, b1, c1 and d1 observation fields grouped by topic, and ends with two
 * BOEL test results. Each section generator writes real values when its source object is present
 * and a fixed number of placeholders when it is null, so column positions stay the same when a
 * visit is missing. The string and CSV paths call parallel generators in the same order, so a
 * change to one must be mirrored in the other to keep their columns aligned.
 */
using System;
using System.Collections;
using System.Text;
using PrireRel;
using PrireRel.ObdeRa;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Child.BM.BirthInformation;
using PrireRel.ObdeRa.Child.BM.BOEL;
using PrireRel.ObdeRa.Child.BM.DevelopmentSchema;
using PrireRel.ObdeRa.Child.BM.GrowthChart;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Export
{
	/// <summary>
	/// Export schema whose generators take the separator and the value-formatting helpers
	/// (handleBooleanNullable, generateFalse, handleIntBoolean, handleString and others) from the
	/// ExportSchema base class, since the class is not partial and declares none of them. Every
	/// generator is a pure function of its arguments, apart from the child-details lookup in the
	/// CPR/county methods and the DateTime.Now default in genFoedselsoplysninger.
	/// </summary>
	public class undersoegelseObservationerSchema : ExportSchema
	{
		#region Schema Headers and Identification
		/// <summary>
		/// Schema version written as the first field of genHeader's output.
		/// </summary>
		public static string SchemaVersion
		{
			get { return ("2"); }
		}

		/// <summary>
		/// Human-readable title of this schema, returned as a constant string.
		/// </summary>
		public static String SchemaTitel
		{
			get { return ("Sundhedsplejerskens undersøgelser og observationer"); }
		}

		/// <summary>
		/// Schema identifier written as the second field of genHeader's output, right after
		/// SchemaVersion.
		/// </summary>
		public static string ObdeRaId
		{
			get { return ("4"); }
		}

		#endregion Schema Headers and Identification

		#region Generate Journal Data Schema Lines

		/// <summary>
		/// Builds the whole delimited row by appending each section's string in a fixed order. The
		/// column layout is defined only by this call order plus the field count inside each
		/// generator, so reordering, adding or removing a call shifts every later column for
		/// whoever reads the row. The bi and growthcharts parameters are part of the signature but
		/// are not passed to any generator here. Any of a1, b1, c1, d1, sb1 and sb2 may be null,
		/// and each section then writes placeholders of its normal width.
		/// </summary>
		public string genSchemaLine(ChildObject c, JournalSchemaBirthInformationDataObject bi, ArrayList growthcharts, JournalSchemaDevelopmentSchemaDataObject a1, JournalSchemaDevelopmentSchemaDataObject b1, JournalSchemaDevelopmentSchemaDataObject c1, JournalSchemaDevelopmentSchemaDataObject d1, JournalSchemaBOELDataObject sb1, JournalSchemaBOELDataObject sb2)
		{
			// StringBuilder avoids reallocating the row for each of the several dozen section
			// appends.
			StringBuilder sb = new StringBuilder("");

			#region Dato og Investigator

			// The visit date and investigator are always taken from a1, even when only later
			// visits exist. With a1 null this section writes two empty fields.
			sb.Append(genBesoegsDatoAndLogin(a1));

			#endregion Dato og Investigator

			#region Generering af linie med data

			// Cpr and county come next. This call looks up the child's details, so c must carry a
			// usable ChildId when non-null.
			sb.Append(genCPRKommune(c));

			#region Hoved

			// When a1 is null each section writes placeholders.
			sb.Append(gen_A1_reflekser(a1));
			// The head sections run in visit order A, B, C, D. Each visit has its own field count
			// (7, 6, 5 and 2), which matches that visit's placeholder count when it is null.
			sb.Append(gen_A1_hoved(a1));
			sb.Append(gen_B1_hoved(b1));
			sb.Append(gen_C1_hoved(c1));
			sb.Append(gen_D1_hoved(d1));

			#endregion Hoved

			#region Hud og navle

			// The skin and navel blocks are 8, 8, 7 and 7 fields wide for visits A to D.
			sb.Append(gen_A1_hudOgNavle(a1));
			sb.Append(gen_B1_hudOgNavle(b1));
			sb.Append(gen_C1_hudOgNavle(c1));
			sb.Append(gen_D1_hudOgNavle(d1));

			#endregion Hud og navle

			#region Motorik

			// The motor blocks grow with each visit: 2, 4, 8 and 14 fields.
			sb.Append(gen_A1_motorik(a1));
			sb.Append(gen_B1_motorik(b1));
			sb.Append(gen_C1_motorik(c1));
			sb.Append(gen_D1_motorik(d1));

			#endregion Motorik

			#region Øje-hånd koordination

			//Generer ic-linie			
			sb.Append(gen_B1_oeje_haandKoordination(b1));
			// Eye-hand coordination exists only for visits B, C and D (3, 4 and 7 fields), so
			// visit A contributes nothing to this topic.
			sb.Append(gen_C1_oeje_haandKoordination(c1));
			sb.Append(gen_D1_oeje_haandKoordination(d1));

			#endregion Øje-hånd koordination

			#region Syn

			// The vision blocks are 2, 4, 6 and 6 fields wide for visits A to D.
			sb.Append(gen_A1_syn(a1));
			sb.Append(gen_B1_syn(b1));
			sb.Append(gen_C1_syn(c1));
			sb.Append(gen_D1_syn(d1));

			#endregion Syn

			#region Kommunikation

			//Generer ic-linie
			sb.Append(gen_B1_kommunikation(b1));
			// Communication also starts at visit B: 3, 4 and 4 fields for B, C and D.
			sb.Append(gen_C1_kommunikation(c1));
			sb.Append(gen_D1_kommunikation(d1));

			#endregion Kommunikation

			#region Taktil Sans

			// Tactile sense is two fields for every visit.
			sb.Append(gen_A1_taktilSans(a1));
			sb.Append(gen_B1_taktilSans(b1));
			sb.Append(gen_C1_taktilSans(c1));
			sb.Append(gen_D1_taktilSans(d1));

			#endregion Taktil Sans

			#region Misdannelser

			// Malformations are written only for visit A, as five fields.
			sb.Append(gen_A1_misdannelser(a1));

			#endregion Misdannelser

			#region Forældres Observationer

			// Parent observations come in normal/abnormal pairs. Visits A and B have the sound,
			// vision and excretion pairs, while C and D also add a squint pair. The call order
			// here differs from declaration order for C and D (excretion before squint), and that
			// call order is what decides the columns.
			sb.Append(gen_A1_foraeldreObservationerLyde(a1));
			sb.Append(gen_A1_foraeldreObservationerSerBarnet(a1));
			sb.Append(gen_A1_foraeldreObservationerUdskillelser(a1));
			sb.Append(gen_B1_foraeldrenesObservationerLyde(b1));
			sb.Append(gen_B1_foraeldrenesObservationerSerBarnet(b1));
			sb.Append(gen_B1_foraeldrenesObservationerUdskillelser(b1));
			sb.Append(gen_C1_foraeldrenesObservationerLyde(c1));
			sb.Append(gen_C1_foraeldrenesObservationerSerBarnet(c1));
			sb.Append(gen_C1_foraeldrenesObservationerUdskillelser(c1));
			sb.Append(gen_C1_foraeldrenesObservationerSkelerBarnet(c1));
			sb.Append(gen_D1_foraeldrenesObservationerLyde(d1));
			sb.Append(gen_D1_foraeldrenesObservationerSerBarnet(d1));
			sb.Append(gen_D1_foraeldrenesObservationerUdskillelser(d1));
			sb.Append(gen_D1_foraeldrenesObservationerSkelerBarnet(d1));

			#endregion Forældres Observationer

			#region BOEL test

			// Both BOEL results go last in one block; gen_BOEL decides on its own how to fill in
			// for a missing sb1 or sb2.
			sb.Append(gen_BOEL(sb1, sb2));

			#endregion BOEL test

			#endregion Generering af linie med data

			// The result holds no header. genHeader produces the version/id prefix separately.
			return sb.ToString();
		}

		/// <summary>
		/// Labelled counterpart of genSchemaLine. Each section returns its own CsvRowData, and
		/// AddMultiple appends those values in call order. The sections and their order mirror
		/// genSchemaLine one for one, so the nth value here corresponds to the nth field there.
		/// Missing visits are handled inside each generator through null-conditional access rather
		/// than separate placeholder branches.
		/// </summary>
		public CsvRowData genSchemaCsv(ChildObject c, JournalSchemaBirthInformationDataObject bi, ArrayList growthcharts, JournalSchemaDevelopmentSchemaDataObject a1, JournalSchemaDevelopmentSchemaDataObject b1, JournalSchemaDevelopmentSchemaDataObject c1, JournalSchemaDevelopmentSchemaDataObject d1, JournalSchemaBOELDataObject sb1, JournalSchemaBOELDataObject sb2)
		{
			// The row is accumulated in one CsvRowData instance and returned unchanged after the
			// last section.
			var res = new CsvRowData();

			#region Dato og Investigator

			// The date and investigator pair come from a1 here too, so the two export paths agree
			// on whose visit dates the row.
			res.AddMultiple(genBesoegsDatoAndLoginCsv(a1));

			#endregion Dato og Investigator

			#region Generering af linie med data

			// Unlike the string path, genCPRKommuneCsv reads c.ChildId and c.Cpr with no null
			// check on c.
			res.AddMultiple(genCPRKommuneCsv(c));

			#region Hoved

			res.AddMultiple(gen_A1_reflekserCsv(a1));
			res.AddMultiple(gen_A1_hovedCsv(a1));
			res.AddMultiple(gen_B1_hovedCsv(b1));
			res.AddMultiple(gen_C1_hovedCsv(c1));
			res.AddMultiple(gen_D1_hovedCsv(d1));

			#endregion Hoved

			#region Hud og navle

			res.AddMultiple(gen_A1_hudOgNavleCsv(a1));
			res.AddMultiple(gen_B1_hudOgNavleCsv(b1));
			res.AddMultiple(gen_C1_hudOgNavleCsv(c1));
			res.AddMultiple(gen_D1_hudOgNavleCsv(d1));

			#endregion Hud og navle

			#region Motorik

			res.AddMultiple(gen_A1_motorikCsv(a1));
			res.AddMultiple(gen_B1_motorikCsv(b1));
			res.AddMultiple(gen_C1_motorikCsv(c1));
			res.AddMultiple(gen_D1_motorikCsv(d1));

			#endregion Motorik

			#region Øje-hånd koordination

			//Generer ic-linie			
			res.AddMultiple(gen_B1_oeje_haandKoordinationCsv(b1));
			res.AddMultiple(gen_C1_oeje_haandKoordinationCsv(c1));
			res.AddMultiple(gen_D1_oeje_haandKoordinationCsv(d1));

			#endregion Øje-hånd koordination

			#region Syn

			res.AddMultiple(gen_A1_synCsv(a1));
			res.AddMultiple(gen_B1_synCsv(b1));
			res.AddMultiple(gen_C1_synCsv(c1));
			res.AddMultiple(gen_D1_synCsv(d1));

			#endregion Syn

			#region Kommunikation

			//Generer ic-linie
			res.AddMultiple(gen_B1_kommunikationCsv(b1));
			res.AddMultiple(gen_C1_kommunikationCsv(c1));
			res.AddMultiple(gen_D1_kommunikationCsv(d1));

			#endregion Kommunikation

			#region Taktil Sans

			res.AddMultiple(gen_A1_taktilSansCsv(a1));
			res.AddMultiple(gen_B1_taktilSansCsv(b1));
			res.AddMultiple(gen_C1_taktilSansCsv(c1));
			res.AddMultiple(gen_D1_taktilSansCsv(d1));

			#endregion Taktil Sans

			#region Misdannelser

			res.AddMultiple(gen_A1_misdannelserCsv(a1));

			#endregion Misdannelser

			#region Forældres Observationer

			res.AddMultiple(gen_A1_foraeldreObservationerLydeCsv(a1));
			res.AddMultiple(gen_A1_foraeldreObservationerSerBarnetCsv(a1));
			res.AddMultiple(gen_A1_foraeldreObservationerUdskillelserCsv(a1));
			res.AddMultiple(gen_B1_foraeldrenesObservationerLydeCsv(b1));
			res.AddMultiple(gen_B1_foraeldrenesObservationerSerBarnetCsv(b1));
			res.AddMultiple(gen_B1_foraeldrenesObservationerUdskillelserCsv(b1));
			res.AddMultiple(gen_C1_foraeldrenesObservationerLydeCsv(c1));
			res.AddMultiple(gen_C1_foraeldrenesObservationerSerBarnetCsv(c1));
			res.AddMultiple(gen_C1_foraeldrenesObservationerUdskillelserCsv(c1));
			res.AddMultiple(gen_C1_foraeldrenesObservationerSkelerBarnetCsv(c1));
			res.AddMultiple(gen_D1_foraeldrenesObservationerLydeCsv(d1));
			res.AddMultiple(gen_D1_foraeldrenesObservationerSerBarnetCsv(d1));
			res.AddMultiple(gen_D1_foraeldrenesObservationerUdskillelserCsv(d1));
			res.AddMultiple(gen_D1_foraeldrenesObservationerSkelerBarnetCsv(d1));

			#endregion Forældres Observationer

			#region BOEL test

			// The BOEL block covers both tests and appends 35 values in total (one not-performed
			// flag plus 17 per test).
			res.AddMultiple(gen_BOELCsv(sb1, sb2));

			#endregion BOEL test

			#endregion Generering af linie med data
			// The caller receives the accumulated values. Labels and values stay paired in the
			// order they were added.
			return res;
		}
		#endregion Generate Journal Data Schema Lines

		#region Generate Schema Journal Header

		/// <summary>
		/// Produces the row prefix: schema version and identifier, each followed by the separator.
		/// For example, with a separator of "," this yields "2,4,".
		/// </summary>
		public string genHeader()
		{
			// Starting from null is harmless because C# string concatenation treats a null operand
			// as an empty string.
			string res = null;
			res = res + SchemaVersion + separator;
			res = res + ObdeRaId + separator;

			return res;
		}

		#endregion Generate Schema Journal Header

		#region Generering af Journal Data CSV Linie

		/// <summary>
		/// Writes the visit date as two-digit day, two-digit month and four-digit year with no
		/// delimiters, then the investigator initials, each followed by the separator. With a1 null
		/// it writes two bare separators, so the next section still starts at the third column.
		/// </summary>
		public string genBesoegsDatoAndLogin(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			string res = "";
			//Date of observation
			if (a1 != null)
			{
				// The ddMMyyyy pattern gives a fixed eight-character date with no internal
				// separators.
				res = res + a1.VisitationDate.ToString("ddMMyyyy") + separator;
				//Investigator
				res = res + GetDentistInitials(a1.Header.DocumentedBy.ToString()) + separator;
			}
			else
			{
				// Two empty fields keep the width equal to the non-null branch's date plus
				// initials.
				res = res + separator + separator;
			}
			return res;
		}

		/// <summary>
		/// CSV form of the date and initials. It adds exactly two values whatever a1 is, using
		/// empty strings when data is missing, and both values carry the label "Dato".
		/// </summary>
		public CsvRowData genBesoegsDatoAndLoginCsv(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			var res = new CsvRowData();

			// A null a1 yields an empty date rather than a placeholder, so the value count stays
			// at two.
			res.AddValue("Dato", a1 == null ? string.Empty : a1.VisitationDate.ToString("ddMMyyyy"));

			// The null-conditional check covers both a null a1 and a null Header before
			// DocumentedBy is read; either case yields an empty value.
			res.AddValue("Dato", a1?.Header == null ? string.Empty : GetDentistInitials(a1.Header.DocumentedBy.ToString()));

			return res;
		}

		#region CPR og kommune

		/// <summary>
		/// Writes the child's Cpr, a separator, and then the formatted home county code from the
		/// child details record. With c null it writes two separators and skips the lookup.
		/// </summary>
		public string genCPRKommune(ChildObject c)
		{
			// The details lookup runs only for a non-null child. It uses the ChildId's string form
			// as the key and casts the result to ChildDetailsObject, so a returned object of
			// another type throws InvalidCastException.
			ChildDetailsObject cd = c == null ? null : (ChildDetailsObject)(DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString()));

			string res = "";

			//CPR og kommune

			if (c != null)
			{
				// A null Cpr adds nothing, leaving that field empty while the separator that
				// follows still keeps the layout.
				if (c.Cpr != null)
				{
					res = res + c.Cpr;
				}

				res = res + separator;
				// cd may be null when the lookup found nothing; cd?.HomeCountyCode then passes
				// null to the helper together with an empty-string fallback.
				res = res + handleIntNullableValueProper(cd?.HomeCountyCode, "");
			}
			else
			{
				// This branch writes the Cpr field's separator and one more for the county column.
				res = res + separator;
				res = res + separator;
			}

			return res;
		}

		/// <summary>
		/// CSV form that always adds exactly two values, "cpr" and "Kommune nr". The details lookup
		/// runs unconditionally, so c must not be null.
		/// </summary>
		public CsvRowData genCPRKommuneCsv(ChildObject c)
		{
			// The same cast-and-lookup as genCPRKommune, keyed by the child's id as a string.
			ChildDetailsObject cd = (ChildDetailsObject)(DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString()));

			var res = new CsvRowData();

			// The raw Cpr value is added as is, with no formatting or null substitution applied
			// here.
			res.AddValue("cpr", c.Cpr);

			// A missing details record gives a null county code, which the helper formats with the
			// empty-string fallback.
			res.AddValue("Kommune nr", handleIntNullableValueProper(cd?.HomeCountyCode, ""));

			return res;
		}

		#endregion CPR og kommune

		/// <summary>
		/// Writes five birth fields: weight in grams and length in cm from the earliest
		/// growth-chart entry, gestation in weeks, the extra days, and the Apgar value. The
		/// growth-chart fields are filled only when bi is non-null; with bi null all five fields
		/// are "0".
		/// </summary>
		public string genFoedselsoplysninger(JournalSchemaBirthInformationDataObject bi, ArrayList growthcharts)
		{
			string res = "";

			//Barnets vaekst 0 - 16 år
			JournalSchemaGrowthChartDataObject temp = new JournalSchemaGrowthChartDataObject();
			// Default entry used when no growth charts are given: dated now with zero height and
			// weight, so the export prints 0 g and 0 cm.
			temp.MeassurementDate = DateTime.Now;
			temp.HeightInCm = 0;
			temp.WeightInKg = 0;

			if (growthcharts != null)
			{
				if (growthcharts.Count >= 1)
				{
					// The first element seeds the search; the foreach below then moves to any
					// earlier-dated entry.
					temp = (JournalSchemaGrowthChartDataObject)growthcharts[0];
				}

				foreach (JournalSchemaGrowthChartDataObject tmp in growthcharts)
				{
					// CompareTo > 0 means the current pick is later than tmp, so the loop keeps
					// the earliest measurement. With entries dated in months 3, 1 and 2, the pick
					// goes 3 then 1 and stays at 1. Any element that is not a
					// JournalSchemaGrowthChartDataObject makes the foreach cast throw.
					if (temp.MeassurementDate.CompareTo(tmp.MeassurementDate) > 0)
					{
						temp = tmp;
					}
				}
			}

			// The weight is converted from kilograms to grams and truncated after Math.Abs. For
			// example, 3.4567 kg gives 3456.7 and then 3456; the length is truncated the same way,
			// so 51.9 cm becomes 51.
			if (bi != null)
			{
				//Barnets fødselsvægt registreres i gram
				res = res + (int)System.Math.Abs(temp.WeightInKg * 1000) + separator;

				//Barnets fødselslængde registreres i centimeter
				res = res + (int)System.Math.Abs(temp.HeightInCm) + separator;

				//Barnets svangerskabslængde registreres i uger
				res = res + bi.GestationAge + separator;

				//Barnets svangerskabslængde registreres i dage
				res = res + bi.GestationAgeDays + separator;

				// A missing Apgar value is written as "0", the same as the no-birth-information
				// case, so zero and absent cannot be told apart in the output.
				if (bi.Apgar.HasValue) res = res + bi.Apgar.Value + separator;
				else res = res + "0" + separator;
			}
			else
			{
				// Five "0" fields keep the width equal to the non-null branch.
				res = res + "0" + separator;
				res = res + "0" + separator;
				res = res + "0" + separator;
				res = res + "0" + separator;
				res = res + "0" + separator;

			}

			return res;
		}

		/// <summary>
		/// Writes growth measurements into 22 fixed slots. Slots 0–14 take date (ddMMyy), grams and
		/// cm; slots 15–21 take date, a split weight and cm. Measurements beyond the 22nd are
		/// skipped, and unused slots are padded with separators.
		/// </summary>
		public string genBarnetsVaekst0_16aar(ArrayList growthCharts)
		{
			string res = "";

			// count is the slot index of the current measurement and also drives the padding loops
			// after the foreach.
			int count = 0;
			if (growthCharts != null)
			{
				foreach (JournalSchemaGrowthChartDataObject tmp in growthCharts)
				{
					// First 15 slots: weight as whole grams and height as whole centimetres, both
					// truncated after Math.Abs, so 8.2349 kg is written as 8234.
					if ((count < 15) && (count >= 0))
					{
						//Date of meassurement
						res = res + tmp.MeassurementDate.ToString("ddMMyy") + separator;

						//Weight
						res = res + (int)System.Math.Abs(tmp.WeightInKg * 1000) + separator;

						//Height
						res = res + (int)System.Math.Abs(tmp.HeightInCm) + separator;
					}
					// Slots 15 to 21 write weight as text split at the decimal mark instead of as
					// grams. Entries at index 22 and above match neither block and are dropped,
					// but still advance count.
					if ((count < 22) && (count >= 15))
					{
						//Date of meassurement
						res = res + tmp.MeassurementDate.ToString("ddMMyy") + separator;

						//Weight
						if (tmp.WeightInKg != 0.0)
						{
							// The "00.000" format always gives at least two integer digits and
							// exactly three decimals, for example 7.05 becomes "07.050" under a
							// culture that uses a dot.
							string vaegt = tmp.WeightInKg.ToString("00.000");
							// Both comma and dot are replaced so the result is the same under
							// cultures that use either as the decimal mark.
							vaegt = vaegt.Replace(',', ';');
							vaegt = vaegt.Replace('.', ';');
							// The leading zeros of the fractional part are removed, longest
							// pattern first. "07;050" becomes "07;50", "07;005" becomes "07;5",
							// and "07;250" is left unchanged.
							vaegt = vaegt.Replace(";00", ";");
							vaegt = vaegt.Replace(";0", ";");
							res = res + vaegt;
						}
						else
						{
							// A zero weight writes a bare separator here, and with the one
							// appended below this gives two empty separators where a non-zero
							// weight writes the split text and one separator.
							res = res + separator;
						}

						// This separator ends the weight part for both the zero and the non-zero
						// branch.
						res = res + separator;

						//Height
						res = res + (int)System.Math.Abs(tmp.HeightInCm) + separator;
					}
					// count advances for every measurement, including ones past slot 22, so the
					// padding loops below do nothing once more than 22 measurements were seen.
					count++;
				}
			}

			//fill the unused columns
			for (int i = count; i < 15; i++)
			{
				// Each unfilled slot among the first 15 gets three separators to match date, grams
				// and height. count is also advanced so the next loop starts at slot 15.
				res = res + separator;
				res = res + separator;
				res = res + separator;
				count++;
			}
			// Unfilled slots 15–21 get four separators each. For example, with 10 measurements
			// there are 5 padding groups of three, then 7 groups of four.
			for (int i = count; i < 22; i++)
			{
				res = res + separator;
				res = res + separator;
				res = res + separator;
				res = res + separator;
			}
			return res;
		}

		/// <summary>
		/// Writes five reflex fields for visit A. The helper results are concatenated with no
		/// separator added here, and a null a1 gives five generateFalse placeholders.
		/// </summary>
		public string gen_A1_reflekser(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			string res = "";
			if (a1 != null)
			{
				res = res + handleBooleanNullable(a1.NormalConditionReflexes);
				res = res + handleBooleanNullable(a1.Suckling);
				res = res + handleBooleanNullable(a1.Searching);
				res = res + handleBooleanNullable(a1.Grasping);
				res = res + handleBooleanNullable(a1.Grasps);
			}
			else
			{
				// The placeholder count equals the number of fields in the non-null branch, which
				// keeps every later column in place.
				res = res + generateFalse(5);
			}
			return res;
		}

		/// <summary>
		/// CSV form of the A reflexes. With a1 null, every a1?.X passes null to
		/// handleBooleanNullable, so the value count stays at five.
		/// </summary>
		public CsvRowData gen_A1_reflekserCsv(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			var res = new CsvRowData();
			res.AddValue("Reflekser A", handleBooleanNullable(a1?.NormalConditionReflexes));
			res.AddValue("Sutte", handleBooleanNullable(a1?.Suckling));
			res.AddValue("Søge", handleBooleanNullable(a1?.Searching));
			res.AddValue("Gribe (hånd)", handleBooleanNullable(a1?.Grasping));
			res.AddValue("Gribe (fod)", handleBooleanNullable(a1?.Grasps));
			return res;
		}

		/// <summary>
		/// Seven head and neck fields for visit A, including Clavikelfraktur, which appears in no
		/// other visit's head block.
		/// </summary>
		public string gen_A1_hoved(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			string res = "";
			if (a1 != null)
			{
				res = res + handleBooleanNullable(a1.NormalConditionsHead);
				res = res + handleBooleanNullable(a1.LargeFontanelle);
				res = res + handleBooleanNullable(a1.BagesteFontanelle);
				res = res + handleBooleanNullable(a1.Symmetric);
				res = res + handleBooleanNullable(a1.Haematom);
				res = res + handleBooleanNullable(a1.Clavikelfraktur);
				res = res + handleBooleanNullable(a1.Torticollis);
			}
			else
			{
				res = res + generateFalse(7);
			}
			return res;
		}

		/// <summary>
		/// Labelled seven-value head block for visit A, in the same order as gen_A1_hoved.
		/// </summary>
		public CsvRowData gen_A1_hovedCsv(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("ingen bemærkninger A", handleBooleanNullable(a1?.NormalConditionsHead));
				res.AddValue("Forreste fontanelle A", handleBooleanNullable(a1?.LargeFontanelle));
				res.AddValue("Bageste fontanelle A", handleBooleanNullable(a1?.BagesteFontanelle));
				res.AddValue("Symmetrisk A", handleBooleanNullable(a1?.Symmetric));
				res.AddValue("Hæmatom A", handleBooleanNullable(a1?.Haematom));
				res.AddValue("Claviculafraktur A", handleBooleanNullable(a1?.Clavikelfraktur));
				res.AddValue("Torticollis A", handleBooleanNullable(a1?.Torticollis));
			}
			return res;
		}

		/// <summary>
		/// Eight skin and navel fields for visit A; Gulsot appears here and in visit B but not in C
		/// or D.
		/// </summary>
		public string gen_A1_hudOgNavle(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			string res = "";
			if (a1 != null)
			{
				res = res + handleBooleanNullable(a1.NormalConditionsSkinNavel);
				res = res + handleBooleanNullable(a1.Colours);
				res = res + handleBooleanNullable(a1.Gulsot);
				res = res + handleBooleanNullable(a1.DrySkin);
				res = res + handleBooleanNullable(a1.SkinInDiaperRegion);
				res = res + handleBooleanNullable(a1.Navel);
				res = res + handleBooleanNullable(a1.Troeske);
				res = res + handleBooleanNullable(a1.Eczema);
			}
			else
			{
				res = res + generateFalse(8);
			}
			return res;
		}

		/// <summary>
		/// Labelled skin and navel values for visit A, in the same order as gen_A1_hudOgNavle.
		/// </summary>
		public CsvRowData gen_A1_hudOgNavleCsv(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Hud og navle A, ingen bemærkninger", handleBooleanNullable(a1?.NormalConditionsSkinNavel));
				res.AddValue("Farver A", handleBooleanNullable(a1?.Colours));
				res.AddValue("Gulsot A", handleBooleanNullable(a1?.Gulsot));
				res.AddValue("Huden A", handleBooleanNullable(a1?.DrySkin));
				res.AddValue("Hæmangiom A", handleBooleanNullable(a1?.SkinInDiaperRegion));
				res.AddValue("Navle A", handleBooleanNullable(a1?.Navel));
				res.AddValue("Trøske A", handleBooleanNullable(a1?.Troeske));
				res.AddValue("Eksem A", handleBooleanNullable(a1?.Eczema));
			}
			return res;
		}

		/// <summary>
		/// Visit A's motor block has only the normal-condition flag and Tonus.
		/// </summary>
		public string gen_A1_motorik(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			string res = "";
			if (a1 != null)
			{
				res = res + handleBooleanNullable(a1.NormalConditionsMotorSkills);
				res = res + handleBooleanNullable(a1.Tonus);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		public CsvRowData gen_A1_motorikCsv(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			var res = new CsvRowData();
			{
				res.AddValue("Motorik A, ingen bemærkninger", handleBooleanNullable(a1?.NormalConditionsMotorSkills));
				res.AddValue("Tonus A", handleBooleanNullable(a1?.Tonus));
			}
			return res;
		}

		/// <summary>
		/// Visit A's vision block has only the normal-condition flag and EyeContact.
		/// </summary>
		public string gen_A1_syn(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			string res = "";
			if (a1 != null)
			{
				res = res + handleBooleanNullable(a1.NormalConditionsVision);
				res = res + handleBooleanNullable(a1.EyeContact);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		public CsvRowData gen_A1_synCsv(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			var res = new CsvRowData();
			{
				res.AddValue("Syn A, ingen bemærkninger", handleBooleanNullable(a1?.NormalConditionsVision));
				res.AddValue("Øjenkontakt A", handleBooleanNullable(a1?.EyeContact));
			}
			return res;
		}

		/// <summary>
		/// Visit A's tactile block: normal-condition flag and TouchIsComfort.
		/// </summary>
		public string gen_A1_taktilSans(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			string res = "";
			if (a1 != null)
			{
				res = res + handleBooleanNullable(a1.NormalConditionsTactileSense);
				res = res + handleBooleanNullable(a1.TouchIsComfort);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		public CsvRowData gen_A1_taktilSansCsv(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			var res = new CsvRowData();
			{
				res.AddValue("Taktil sans A, ingen bemærkninger", handleBooleanNullable(a1?.NormalConditionsTactileSense));
				res.AddValue("Berøring=velvære A", handleBooleanNullable(a1?.TouchIsComfort));
			}
			return res;
		}

		/// <summary>
		/// Writes five malformation fields for visit A. When the normal-condition flag is true, all
		/// five are "1"; otherwise each area is formatted with "2" and "0" as the output values
		/// passed to the helper.
		/// </summary>
		public string gen_A1_misdannelser(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			string res = "";
			if (a1 != null)
			{
				// NormalConditionsMalformations is read through IsTrue, unlike the other flags,
				// which are passed straight to handleBooleanNullable.
				if (a1.NormalConditionsMalformations.IsTrue)
				{
					// This branch appends the separators itself because it writes literal values
					// instead of calling the helper, giving five "1" fields.
					res += "1" + separator + "1" + separator + "1" + separator + "1" + separator + "1" + separator;
				}
				else
				{

					// The four-argument helper overload receives "2", "0" and "0" as output values
					// for this area; the other four areas use the same values.
					res = res + handleBooleanNullable(a1.Ears, "2", "0", "0");
					res = res + handleBooleanNullable(a1.Eyes, "2", "0", "0");
					res = res + handleBooleanNullable(a1.OralCavity, "2", "0", "0");
					res = res + handleBooleanNullable(a1.Extremities, "2", "0", "0");
					res = res + handleBooleanNullable(a1.Genitals, "2", "0", "0");
				}
			}
			else
			{
				// Five placeholders, the same width as either non-null branch.
				res = res + generateFalse(5);
			}
			return res;
		}

		/// <summary>
		/// CSV form of the malformation block. It adds five values, each forced to "1" when the
		/// normal-condition flag is set.
		/// </summary>
		public CsvRowData gen_A1_misdannelserCsv(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			var res = new CsvRowData();

			// With a1 null, the null-conditional access makes the whole expression null and ??
			// turns it into false, so each area is then formatted from a null value.
			var malNormal = a1?.NormalConditionsMalformations.IsTrue ?? false;

			// Several labels here contain an embedded tab character between two names; the label
			// text is passed to AddValue exactly as written.
			res.AddValue("Misdannelser ører\tMisdannelser", malNormal ? "1" : handleBooleanNullable(a1?.Ears, "2", "0", "0"));
			res.AddValue("øjne\tMisdannelser", malNormal ? "1" : handleBooleanNullable(a1?.Eyes, "2", "0", "0"));
			res.AddValue("mundhule\tMisdannelser", malNormal ? "1" : handleBooleanNullable(a1?.OralCavity, "2", "0", "0"));
			res.AddValue("ekstremiteter\tMisdannelser", malNormal ? "1" : handleBooleanNullable(a1?.Extremities, "2", "0", "0"));
			res.AddValue("genitalia", malNormal ? "1" : handleBooleanNullable(a1?.Genitals, "2", "0", "0"));
			return res;
		}

		/// <summary>
		/// Parent observation pair for sounds at visit A: normal flag, then abnormal flag.
		/// </summary>
		public string gen_A1_foraeldreObservationerLyde(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			string res = "";
			if (a1 != null)
			{
				res = res + handleBooleanNullable(a1.NormalConditionsParentObservationsSound);
				res = res + handleBooleanNullable(a1.AbnormalConditionsParentObservationsSound);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		/// <summary>
		/// Labelled sound pair for visit A. The first label ends in a trailing space, and that
		/// space is part of the label text.
		/// </summary>
		public CsvRowData gen_A1_foraeldreObservationerLydeCsv(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Reagerer barnet på lyde A ", handleBooleanNullable(a1?.NormalConditionsParentObservationsSound));
				res.AddValue("Reagerer barnet på lyde abnormalt A", handleBooleanNullable(a1?.AbnormalConditionsParentObservationsSound));
			}
			return res;
		}

		/// <summary>
		/// Parent observation pair for vision at visit A: normal, then abnormal.
		/// </summary>
		public string gen_A1_foraeldreObservationerSerBarnet(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			string res = "";
			if (a1 != null)
			{
				res = res + handleBooleanNullable(a1.NormalConditionsParentObservationsVision);
				res = res + handleBooleanNullable(a1.AbnormalConditionsParentObservationsVision);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		/// <summary>
		/// Labelled vision pair for visit A.
		/// </summary>
		public CsvRowData gen_A1_foraeldreObservationerSerBarnetCsv(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Ser barnet", handleBooleanNullable(a1?.NormalConditionsParentObservationsVision));
				res.AddValue("barnet abnormalt", handleBooleanNullable(a1?.AbnormalConditionsParentObservationsVision));
			}
			return res;
		}

		/// <summary>
		/// Parent observation pair for excretions at visit A: normal, then abnormal.
		/// </summary>
		public string gen_A1_foraeldreObservationerUdskillelser(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			string res = "";
			if (a1 != null)
			{
				res = res + handleBooleanNullable(a1.NormalConditionsParentObservationsSeparations);
				res = res + handleBooleanNullable(a1.AbnormalConditionsParentObservationsSeparations);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		/// <summary>
		/// Labelled excretion pair for visit A. Its labels carry no visit letter and are the same
		/// as visit B's.
		/// </summary>
		public CsvRowData gen_A1_foraeldreObservationerUdskillelserCsv(JournalSchemaDevelopmentSchemaDataObject a1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Udskillelser", handleBooleanNullable(a1?.NormalConditionsParentObservationsSeparations));
				res.AddValue("Udskillelser abnormalt", handleBooleanNullable(a1?.AbnormalConditionsParentObservationsSeparations));
			}
			return res;
		}

		/// <summary>
		/// Eight reflex fields for visit B, written with += but otherwise built like the other
		/// visit blocks. genSchemaLine has no reflex section for visits B to D, so this method is
		/// not part of that row.
		/// </summary>
		public string gen_B1_reflekser(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			string res = "";
			if (b1 != null)
			{
				res += handleBooleanNullable(b1.NormalConditionReflexes);
				res += handleBooleanNullable(b1.Suckling);
				res += handleBooleanNullable(b1.Searching);
				res += handleBooleanNullable(b1.Walking);
				res += handleBooleanNullable(b1.CreepingCrawling);
				res += handleBooleanNullable(b1.Grasping);
				res += handleBooleanNullable(b1.Moro);
				res += handleBooleanNullable(b1.Babinski);
			}
			else
			{
				res += generateFalse(8);
			}
			return res;
		}

		/// <summary>
		/// Six head fields for visit B: the A set without Clavikelfraktur.
		/// </summary>
		public string gen_B1_hoved(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			string res = "";
			if (b1 != null)
			{
				res = res + handleBooleanNullable(b1.NormalConditionsHead);
				res = res + handleBooleanNullable(b1.LargeFontanelle);
				res = res + handleBooleanNullable(b1.BagesteFontanelle);
				res = res + handleBooleanNullable(b1.Symmetric);
				res = res + handleBooleanNullable(b1.Haematom);
				res = res + handleBooleanNullable(b1.Torticollis);
			}
			else
			{
				res = res + generateFalse(6);
			}
			return res;
		}

		/// <summary>
		/// Labelled head block for visit B, in the same order as gen_B1_hoved.
		/// </summary>
		public CsvRowData gen_B1_hovedCsv(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("ingen bemærkninger B", handleBooleanNullable(b1?.NormalConditionsHead));
				res.AddValue("Forreste fontanelle B", handleBooleanNullable(b1?.LargeFontanelle));
				res.AddValue("Bageste fontanelle B", handleBooleanNullable(b1?.BagesteFontanelle));
				res.AddValue("Symmetrisk B", handleBooleanNullable(b1?.Symmetric));
				res.AddValue("Hæmatom B", handleBooleanNullable(b1?.Haematom));
				res.AddValue("Torticollis B", handleBooleanNullable(b1?.Torticollis));
			}
			return res;
		}

		/// <summary>
		/// Eight skin and navel fields for visit B, the same set and order as visit A.
		/// </summary>
		public string gen_B1_hudOgNavle(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			string res = "";
			if (b1 != null)
			{
				res = res + handleBooleanNullable(b1.NormalConditionsSkinNavel);
				res = res + handleBooleanNullable(b1.Colours);
				res = res + handleBooleanNullable(b1.Gulsot);
				res = res + handleBooleanNullable(b1.DrySkin);
				res = res + handleBooleanNullable(b1.SkinInDiaperRegion);
				res = res + handleBooleanNullable(b1.Navel);
				res = res + handleBooleanNullable(b1.Troeske);
				res = res + handleBooleanNullable(b1.Eczema);
			}
			else
			{
				res = res + generateFalse(8);
			}
			return res;
		}

		/// <summary>
		/// Labelled skin and navel values for visit B.
		/// </summary>
		public CsvRowData gen_B1_hudOgNavleCsv(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			var res = new CsvRowData();
			{
				res.AddValue("Hud og navle B, ingen bemærkninger", handleBooleanNullable(b1?.NormalConditionsSkinNavel));
				res.AddValue("Farver B", handleBooleanNullable(b1?.Colours));
				res.AddValue("Gulsot B", handleBooleanNullable(b1?.Gulsot));
				res.AddValue("Huden B", handleBooleanNullable(b1?.DrySkin));
				res.AddValue("Hæmangiom B", handleBooleanNullable(b1?.SkinInDiaperRegion));
				res.AddValue("Navle B", handleBooleanNullable(b1?.Navel));
				res.AddValue("Trøske B", handleBooleanNullable(b1?.Troeske));
				res.AddValue("Eksem B", handleBooleanNullable(b1?.Eczema));
			}
			return res;
		}

		/// <summary>
		/// Visit B's motor block adds head-holding and head-and-shoulders lifting to the A pair,
		/// for four fields.
		/// </summary>
		public string gen_B1_motorik(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			string res = "";
			if (b1 != null)
			{
				res = res + handleBooleanNullable(b1.NormalConditionsMotorSkills);
				res = res + handleBooleanNullable(b1.Tonus);
				res = res + handleBooleanNullable(b1.HoldsHeadInMidPosition);
				res = res + handleBooleanNullable(b1.RaisesHeadAndShouldersInStomachPosition);
			}
			else
			{
				res = res + generateFalse(4);
			}
			return res;
		}

		/// <summary>
		/// Labelled motor values for visit B, in the same order as gen_B1_motorik.
		/// </summary>
		public CsvRowData gen_B1_motorikCsv(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			var res = new CsvRowData();
			{
				res.AddValue("Motorik B", handleBooleanNullable(b1?.NormalConditionsMotorSkills));
				res.AddValue("Tonus B", handleBooleanNullable(b1?.Tonus));
				res.AddValue("Holder hovedet i midtstilling B", handleBooleanNullable(b1?.HoldsHeadInMidPosition));
				res.AddValue("Løfter hoved og skuldre i maveleje B", handleBooleanNullable(b1?.RaisesHeadAndShouldersInStomachPosition));
			}
			return res;
		}

		/// <summary>
		/// Three eye-hand fields for visit B: normal flag, hand to mouth, and sees hand.
		/// </summary>
		public string gen_B1_oeje_haandKoordination(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			string res = "";
			if (b1 != null)
			{
				res = res + handleBooleanNullable(b1.NormalConditionsEyeHandCoordination);
				res = res + handleBooleanNullable(b1.PutsHandInMouth);
				res = res + handleBooleanNullable(b1.SeesHand);
			}
			else
			{
				res = res + generateFalse(3);
			}
			return res;
		}

		/// <summary>
		/// Labelled eye-hand values for visit B.
		/// </summary>
		public CsvRowData gen_B1_oeje_haandKoordinationCsv(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Øje/hånd koordination B", handleBooleanNullable(b1?.NormalConditionsEyeHandCoordination));
				res.AddValue("Putter ting i munden B", handleBooleanNullable(b1?.PutsHandInMouth));
				res.AddValue("Ser hånden B", handleBooleanNullable(b1?.SeesHand));
			}
			return res;
		}

		/// <summary>
		/// Four vision fields for visit B: the A pair plus Fixates and Follows90Degree.
		/// </summary>
		public string gen_B1_syn(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			string res = "";
			if (b1 != null)
			{
				res = res + handleBooleanNullable(b1.NormalConditionsVision);
				res = res + handleBooleanNullable(b1.EyeContact);
				res = res + handleBooleanNullable(b1.Fixates);
				res = res + handleBooleanNullable(b1.Follows90Degree);
			}
			else
			{
				res = res + generateFalse(4);
			}
			return res;
		}

		/// <summary>
		/// Labelled vision values for visit B.
		/// </summary>
		public CsvRowData gen_B1_synCsv(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			var res = new CsvRowData();
			{
				res.AddValue("Syn B, ingen bemærkninger", handleBooleanNullable(b1?.NormalConditionsVision));
				res.AddValue("Øjenkontakt B", handleBooleanNullable(b1?.EyeContact));
				res.AddValue("Fikserer B", handleBooleanNullable(b1?.Fixates));
				res.AddValue("Følger 90 grader B", handleBooleanNullable(b1?.Follows90Degree));
			}
			return res;
		}

		/// <summary>
		/// Three communication fields for visit B: normal flag, Smiles and Babbles.
		/// </summary>
		public string gen_B1_kommunikation(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			string res = "";
			if (b1 != null)
			{
				res = res + handleBooleanNullable(b1.NormalConditionsCommunication);
				res = res + handleBooleanNullable(b1.Smiles);
				res = res + handleBooleanNullable(b1.Babbles);
			}
			else
			{
				res = res + generateFalse(3);
			}
			return res;
		}

		/// <summary>
		/// Labelled communication values for visit B.
		/// </summary>
		public CsvRowData gen_B1_kommunikationCsv(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			var res = new CsvRowData();
			{
				res.AddValue("Kommunikation B, ingen bemærkninger", handleBooleanNullable(b1?.NormalConditionsCommunication));
				res.AddValue("Smiler B", handleBooleanNullable(b1?.Smiles));
				res.AddValue("Pludrer B", handleBooleanNullable(b1?.Babbles));
			}
			return res;
		}

		/// <summary>
		/// Tactile pair for visit B.
		/// </summary>
		public string gen_B1_taktilSans(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			string res = "";
			if (b1 != null)
			{
				res = res + handleBooleanNullable(b1.NormalConditionsTactileSense);
				res = res + handleBooleanNullable(b1.TouchIsComfort);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		/// <summary>
		/// Labelled tactile pair for visit B.
		/// </summary>
		public CsvRowData gen_B1_taktilSansCsv(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Taktil sans B, ingen bemærkninger", handleBooleanNullable(b1?.NormalConditionsTactileSense));
				res.AddValue("Berøring=velvære B", handleBooleanNullable(b1?.TouchIsComfort));
			}
			return res;
		}

		/// <summary>
		/// A single malformation field for visit B, written from the flag through
		/// handleBooleanNullable with no per-area breakdown.
		/// </summary>
		public string gen_B1_misdannelser(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			string res = "";
			if (b1 != null)
			{
				res = res + handleBooleanNullable(b1.NormalConditionsMalformations);
			}
			else
			{
				res = res + generateFalse(1);
			}
			return res;
		}

		/// <summary>
		/// Sound observation pair for visit B.
		/// </summary>
		public string gen_B1_foraeldrenesObservationerLyde(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			string res = "";
			if (b1 != null)
			{
				res = res + handleBooleanNullable(b1.NormalConditionsParentObservationsSound);
				res = res + handleBooleanNullable(b1.AbnormalConditionsParentObservationsSound);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		/// <summary>
		/// Labelled sound pair for visit B.
		/// </summary>
		public CsvRowData gen_B1_foraeldrenesObservationerLydeCsv(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Reagerer barnet på lyde B", handleBooleanNullable(b1?.NormalConditionsParentObservationsSound));
				res.AddValue("Reagerer barnet på lyde abnormal B", handleBooleanNullable(b1?.AbnormalConditionsParentObservationsSound));
			}
			return res;
		}

		/// <summary>
		/// Vision observation pair for visit B.
		/// </summary>
		public string gen_B1_foraeldrenesObservationerSerBarnet(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			string res = "";
			if (b1 != null)
			{
				res = res + handleBooleanNullable(b1.NormalConditionsParentObservationsVision);
				res = res + handleBooleanNullable(b1.AbnormalConditionsParentObservationsVision);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		/// <summary>
		/// Labelled vision pair for visit B.
		/// </summary>
		public CsvRowData gen_B1_foraeldrenesObservationerSerBarnetCsv(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Ser barnet B", handleBooleanNullable(b1?.NormalConditionsParentObservationsVision));
				res.AddValue("Ser barnet abnormal B", handleBooleanNullable(b1?.AbnormalConditionsParentObservationsVision));
			}
			return res;
		}

		/// <summary>
		/// Excretion observation pair for visit B.
		/// </summary>
		public string gen_B1_foraeldrenesObservationerUdskillelser(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			string res = "";
			if (b1 != null)
			{
				res = res + handleBooleanNullable(b1.NormalConditionsParentObservationsSeparations);
				res = res + handleBooleanNullable(b1.AbnormalConditionsParentObservationsSeparations);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		/// <summary>
		/// Labelled excretion pair for visit B; the labels match visit A's labels.
		/// </summary>
		public CsvRowData gen_B1_foraeldrenesObservationerUdskillelserCsv(JournalSchemaDevelopmentSchemaDataObject b1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Udskillelser", handleBooleanNullable(b1?.NormalConditionsParentObservationsSeparations));
				res.AddValue("Udskillelser abnormal", handleBooleanNullable(b1?.AbnormalConditionsParentObservationsSeparations));
			}
			return res;
		}

		/// <summary>
		/// Eight reflex fields for visit C, the same list and order as visit B's reflex block.
		/// </summary>
		public string gen_C1_reflekser(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			string res = "";
			if (c1 != null)
			{
				res = res + handleBooleanNullable(c1.NormalConditionReflexes);
				res = res + handleBooleanNullable(c1.Suckling);
				res = res + handleBooleanNullable(c1.Searching);
				res = res + handleBooleanNullable(c1.Walking);
				res = res + handleBooleanNullable(c1.CreepingCrawling);
				res = res + handleBooleanNullable(c1.Grasping);
				res = res + handleBooleanNullable(c1.Moro);
				res = res + handleBooleanNullable(c1.Babinski);
			}
			else
			{
				res = res + generateFalse(8);
			}
			return res;
		}

		/// <summary>
		/// Five head fields for visit C; Haematom is dropped compared with visit B.
		/// </summary>
		public string gen_C1_hoved(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			string res = "";
			if (c1 != null)
			{
				res = res + handleBooleanNullable(c1.NormalConditionsHead);
				res = res + handleBooleanNullable(c1.LargeFontanelle);
				res = res + handleBooleanNullable(c1.BagesteFontanelle);
				res = res + handleBooleanNullable(c1.Symmetric);
				res = res + handleBooleanNullable(c1.Torticollis);
			}
			else
			{
				res = res + generateFalse(5);
			}
			return res;
		}

		/// <summary>
		/// Labelled head block for visit C.
		/// </summary>
		public CsvRowData gen_C1_hovedCsv(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("ingen bemærkninger C", handleBooleanNullable(c1?.NormalConditionsHead));
				res.AddValue("Forreste fontanelle C", handleBooleanNullable(c1?.LargeFontanelle));
				res.AddValue("Bageste fontanelle C", handleBooleanNullable(c1?.BagesteFontanelle));
				res.AddValue("Symmetrisk C", handleBooleanNullable(c1?.Symmetric));
				res.AddValue("Torticollis C", handleBooleanNullable(c1?.Torticollis));
			}
			return res;
		}

		/// <summary>
		/// Seven skin and navel fields for visit C; this block has no Gulsot field, unlike visits A
		/// and B.
		/// </summary>
		public string gen_C1_hudOgNavle(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			string res = "";
			if (c1 != null)
			{
				res = res + handleBooleanNullable(c1.NormalConditionsSkinNavel);
				res = res + handleBooleanNullable(c1.Colours);
				res = res + handleBooleanNullable(c1.DrySkin);
				res = res + handleBooleanNullable(c1.SkinInDiaperRegion);
				res = res + handleBooleanNullable(c1.Navel);
				res = res + handleBooleanNullable(c1.Troeske);
				res = res + handleBooleanNullable(c1.Eczema);
			}
			else
			{
				res = res + generateFalse(7);
			}
			return res;
		}

		/// <summary>
		/// Labelled skin and navel values for visit C, in the same order as gen_C1_hudOgNavle.
		/// </summary>
		public CsvRowData gen_C1_hudOgNavleCsv(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Hud og navle C, ingen bemærkninger", handleBooleanNullable(c1?.NormalConditionsSkinNavel));
				res.AddValue("Farver C", handleBooleanNullable(c1?.Colours));
				// Visit C has no jaundice field, so this column holds DrySkin.
				res.AddValue("Huden C", handleBooleanNullable(c1?.DrySkin));
				res.AddValue("Hæmangiom C", handleBooleanNullable(c1?.SkinInDiaperRegion));
				res.AddValue("Navle C", handleBooleanNullable(c1?.Navel));
				res.AddValue("Trøske C", handleBooleanNullable(c1?.Troeske));
				res.AddValue("Eksem C", handleBooleanNullable(c1?.Eczema));
			}
			return res;
		}

		/// <summary>
		/// Eight motor fields for visit C. The sitting head control, arm support, rolling and
		/// pull-up items extend the B set.
		/// </summary>
		public string gen_C1_motorik(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			string res = "";
			if (c1 != null)
			{
				res = res + handleBooleanNullable(c1.NormalConditionsMotorSkills);
				res = res + handleBooleanNullable(c1.Tonus);
				res = res + handleBooleanNullable(c1.HoldsHeadInMidPosition);
				res = res + handleBooleanNullable(c1.HeadControlWhileSitting);
				res = res + handleBooleanNullable(c1.RaisesHeadAndShouldersInStomachPosition);
				res = res + handleBooleanNullable(c1.SupportsSelfOnStretchedArmsInStomachPosition);
				res = res + handleBooleanNullable(c1.RollsFromStomachToBack);
				res = res + handleBooleanNullable(c1.PullsUpByArmsFromSittingPosition);
			}
			else
			{
				res = res + generateFalse(8);
			}
			return res;
		}

		/// <summary>
		/// Labelled motor values for visit C.
		/// </summary>
		public CsvRowData gen_C1_motorikCsv(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			var res = new CsvRowData();
			{
				res.AddValue("Motorik C", handleBooleanNullable(c1?.NormalConditionsMotorSkills));
				res.AddValue("Tonus C", handleBooleanNullable(c1?.Tonus));
				res.AddValue("Holder hovedet i midtstilling C", handleBooleanNullable(c1?.HoldsHeadInMidPosition));
				res.AddValue("Hovedkontrol i siddende stilling C", handleBooleanNullable(c1?.HeadControlWhileSitting));
				res.AddValue("Løfter hoved og skuldre i maveleje C", handleBooleanNullable(c1?.RaisesHeadAndShouldersInStomachPosition));
				res.AddValue("Støtter på strakte arme i maveleje C", handleBooleanNullable(c1?.SupportsSelfOnStretchedArmsInStomachPosition));
				res.AddValue("Triller fra mave til ryg C", handleBooleanNullable(c1?.RollsFromStomachToBack));
				res.AddValue("Trækker sig op i armene til siddende C", handleBooleanNullable(c1?.PullsUpByArmsFromSittingPosition));
			}
			return res;
		}

		/// <summary>
		/// Four eye-hand fields for visit C: the B set plus Grasps.
		/// </summary>
		public string gen_C1_oeje_haandKoordination(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			string res = "";
			if (c1 != null)
			{
				res = res + handleBooleanNullable(c1.NormalConditionsEyeHandCoordination);
				res = res + handleBooleanNullable(c1.PutsHandInMouth);
				res = res + handleBooleanNullable(c1.SeesHand);
				res = res + handleBooleanNullable(c1.Grasps);
			}
			else
			{
				res = res + generateFalse(4);
			}
			return res;
		}

		/// <summary>
		/// Labelled eye-hand values for visit C.
		/// </summary>
		public CsvRowData gen_C1_oeje_haandKoordinationCsv(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Øje/hånd koordination C", handleBooleanNullable(c1?.NormalConditionsEyeHandCoordination));
				res.AddValue("Putter ting i munden C", handleBooleanNullable(c1?.PutsHandInMouth));
				res.AddValue("Ser hånden C", handleBooleanNullable(c1?.SeesHand));
				res.AddValue("Griber efter ting C", handleBooleanNullable(c1?.Grasps));
			}
			return res;
		}

		/// <summary>
		/// Six vision fields for visit C: the B set plus Follows180Degree and Squints.
		/// </summary>
		public string gen_C1_syn(JournalSchemaDevelopmentSchemaDataObject c1)
		{

			string res = "";
			if (c1 != null)
			{
				res = res + handleBooleanNullable(c1.NormalConditionsVision);
				res = res + handleBooleanNullable(c1.EyeContact);
				res = res + handleBooleanNullable(c1.Fixates);
				res = res + handleBooleanNullable(c1.Follows90Degree);
				res = res + handleBooleanNullable(c1.Follows180Degree);
				res = res + handleBooleanNullable(c1.Squints);
			}
			else
			{
				res = res + generateFalse(6);
			}
			return res;
		}

		/// <summary>
		/// Labelled vision values for visit C.
		/// </summary>
		public CsvRowData gen_C1_synCsv(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			var res = new CsvRowData();
			{
				res.AddValue("Syn C, ingen bemærkninger", handleBooleanNullable(c1?.NormalConditionsVision));
				res.AddValue("Øjenkontakt C", handleBooleanNullable(c1?.EyeContact));
				res.AddValue("Fikserer C", handleBooleanNullable(c1?.Fixates));
				res.AddValue("Følger 90 grader C", handleBooleanNullable(c1?.Follows90Degree));
				res.AddValue("Følger 180 grader C", handleBooleanNullable(c1?.Follows180Degree));
				res.AddValue("Skeler C", handleBooleanNullable(c1?.Squints));
			}
			return res;
		}

		/// <summary>
		/// Four communication fields for visit C: the B set plus BabblesVaried.
		/// </summary>
		public string gen_C1_kommunikation(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			string res = "";
			if (c1 != null)
			{
				res = res + handleBooleanNullable(c1.NormalConditionsCommunication);
				res = res + handleBooleanNullable(c1.Smiles);
				res = res + handleBooleanNullable(c1.Babbles);
				res = res + handleBooleanNullable(c1.BabblesVaried);
			}
			else
			{
				res = res + generateFalse(4);
			}
			return res;
		}

		/// <summary>
		/// Labelled communication values for visit C.
		/// </summary>
		public CsvRowData gen_C1_kommunikationCsv(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Kommunikation C, ingen bemærkninger", handleBooleanNullable(c1?.NormalConditionsCommunication));
				res.AddValue("Smiler C", handleBooleanNullable(c1?.Smiles));
				res.AddValue("Pludrer C", handleBooleanNullable(c1?.Babbles));
				res.AddValue("Pludrer varieret C", handleBooleanNullable(c1?.BabblesVaried));
			}
			return res;
		}

		/// <summary>
		/// Tactile pair for visit C.
		/// </summary>
		public string gen_C1_taktilSans(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			string res = "";
			if (c1 != null)
			{
				res = res + handleBooleanNullable(c1.NormalConditionsTactileSense);
				res = res + handleBooleanNullable(c1.TouchIsComfort);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		/// <summary>
		/// Labelled tactile pair for visit C.
		/// </summary>
		public CsvRowData gen_C1_taktilSansCsv(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			var res = new CsvRowData();
			{
				res.AddValue("Taktil sans C, ingen bemærkninger", handleBooleanNullable(c1?.NormalConditionsTactileSense));
				res.AddValue("Berøring=velvære C", handleBooleanNullable(c1?.TouchIsComfort));
			}
			return res;
		}


		/// <summary>
		/// Sound observation pair for visit C.
		/// </summary>
		public string gen_C1_foraeldrenesObservationerLyde(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			string res = "";
			if (c1 != null)
			{
				res = res + handleBooleanNullable(c1.NormalConditionsParentObservationsSound);
				res = res + handleBooleanNullable(c1.AbnormalConditionsParentObservationsSound);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		/// <summary>
		/// Labelled sound pair for visit C.
		/// </summary>
		public CsvRowData gen_C1_foraeldrenesObservationerLydeCsv(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Reagerer barnet på lyde C", handleBooleanNullable(c1?.NormalConditionsParentObservationsSound));
				res.AddValue("Reagerer barnet på lyde abnormal C", handleBooleanNullable(c1?.AbnormalConditionsParentObservationsSound));
			}
			return res;
		}

		/// <summary>
		/// Vision observation pair for visit C.
		/// </summary>
		public string gen_C1_foraeldrenesObservationerSerBarnet(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			string res = "";
			if (c1 != null)
			{
				res = res + handleBooleanNullable(c1.NormalConditionsParentObservationsVision);
				res = res + handleBooleanNullable(c1.AbnormalConditionsParentObservationsVision);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		/// <summary>
		/// Labelled vision pair for visit C.
		/// </summary>
		public CsvRowData gen_C1_foraeldrenesObservationerSerBarnetCsv(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			var res = new CsvRowData();
			{
				res.AddValue("Ser barnet C", handleBooleanNullable(c1?.NormalConditionsParentObservationsVision));
				res.AddValue("Ser barnet abnormal C", handleBooleanNullable(c1?.AbnormalConditionsParentObservationsVision));
			}
			return res;
		}

		/// <summary>
		/// Squint observation pair for visit C. Both row builders call this after the excretion
		/// pair, so squint comes last in visit C's observation group.
		/// </summary>
		public string gen_C1_foraeldrenesObservationerSkelerBarnet(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			string res = "";
			if (c1 != null)
			{
				res = res + handleBooleanNullable(c1.NormalConditionsParentObservationsSquinting);
				res = res + handleBooleanNullable(c1.AbnormalConditionsParentObservationsSquinting);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		/// <summary>
		/// Labelled squint pair for visit C.
		/// </summary>
		public CsvRowData gen_C1_foraeldrenesObservationerSkelerBarnetCsv(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			var res = new CsvRowData();
			{
				res.AddValue("Skeler barnet C", handleBooleanNullable(c1?.NormalConditionsParentObservationsSquinting));
				res.AddValue("Skeler barnet abnormal C", handleBooleanNullable(c1?.AbnormalConditionsParentObservationsSquinting));
			}
			return res;
		}

		/// <summary>
		/// Excretion observation pair for visit C.
		/// </summary>
		public string gen_C1_foraeldrenesObservationerUdskillelser(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			string res = "";
			if (c1 != null)
			{
				res = res + handleBooleanNullable(c1.NormalConditionsParentObservationsSeparations);
				res = res + handleBooleanNullable(c1.AbnormalConditionsParentObservationsSeparations);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		/// <summary>
		/// Labelled excretion pair for visit C.
		/// </summary>
		public CsvRowData gen_C1_foraeldrenesObservationerUdskillelserCsv(JournalSchemaDevelopmentSchemaDataObject c1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Udskillelser C", handleBooleanNullable(c1?.NormalConditionsParentObservationsSeparations));
				res.AddValue("Udskillelser abnormal C", handleBooleanNullable(c1?.AbnormalConditionsParentObservationsSeparations));
			}
			return res;
		}

		/// <summary>
		/// Eight reflex fields for visit D, the same list and order as visits B and C.
		/// </summary>
		public string gen_D1_reflekser(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			string res = "";
			if (d1 != null)
			{
				res = res + handleBooleanNullable(d1.NormalConditionReflexes);
				res = res + handleBooleanNullable(d1.Suckling);
				res = res + handleBooleanNullable(d1.Searching);
				res = res + handleBooleanNullable(d1.Walking);
				res = res + handleBooleanNullable(d1.CreepingCrawling);
				res = res + handleBooleanNullable(d1.Grasping);
				res = res + handleBooleanNullable(d1.Moro);
				res = res + handleBooleanNullable(d1.Babinski);
			}
			else
			{
				res = res + generateFalse(8);
			}
			return res;
		}

		/// <summary>
		/// Visit D's head block has only the normal-condition flag and Symmetric.
		/// </summary>
		public string gen_D1_hoved(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			string res = "";
			if (d1 != null)
			{
				res = res + handleBooleanNullable(d1.NormalConditionsHead);
				res = res + handleBooleanNullable(d1.Symmetric);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		/// <summary>
		/// Labelled head pair for visit D.
		/// </summary>
		public CsvRowData gen_D1_hovedCsv(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			var res = new CsvRowData();
			{
				res.AddValue("Hoved og hals D, ingen bemærkninger", handleBooleanNullable(d1?.NormalConditionsHead));
				res.AddValue("Symmetrisk D", handleBooleanNullable(d1?.Symmetric));
			}
			return res;
		}

		/// <summary>
		/// Seven skin and navel fields for visit D, the same set as visit C.
		/// </summary>
		public string gen_D1_hudOgNavle(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			string res = "";
			if (d1 != null)
			{
				res = res + handleBooleanNullable(d1.NormalConditionsSkinNavel);
				res = res + handleBooleanNullable(d1.Colours);
				res = res + handleBooleanNullable(d1.DrySkin);
				res = res + handleBooleanNullable(d1.SkinInDiaperRegion);
				res = res + handleBooleanNullable(d1.Navel);
				res = res + handleBooleanNullable(d1.Troeske);
				res = res + handleBooleanNullable(d1.Eczema);
			}
			else
			{
				res = res + generateFalse(7);
			}
			return res;
		}

		/// <summary>
		/// Labelled skin and navel values for visit D.
		/// </summary>
		public CsvRowData gen_D1_hudOgNavleCsv(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Hud og navle D, ingen bemærkninger", handleBooleanNullable(d1?.NormalConditionsSkinNavel));
				res.AddValue("Farver D", handleBooleanNullable(d1?.Colours));
				res.AddValue("Huden D", handleBooleanNullable(d1?.DrySkin));
				res.AddValue("Hæmangiom D", handleBooleanNullable(d1?.SkinInDiaperRegion));
				res.AddValue("Navle D", handleBooleanNullable(d1?.Navel));
				res.AddValue("Trøske D", handleBooleanNullable(d1?.Troeske));
				res.AddValue("Eksem D", handleBooleanNullable(d1?.Eczema));
			}
			return res;
		}

		/// <summary>
		/// Fourteen motor fields for visit D, the widest block in the row. The C items come first,
		/// with RollsFromBackToStomach inserted before the pull-up item, followed by hand transfer,
		/// standing, sitting, crawling and pulling-to-stand.
		/// </summary>
		public string gen_D1_motorik(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			string res = "";
			if (d1 != null)
			{
				res = res + handleBooleanNullable(d1.NormalConditionsMotorSkills);
				res = res + handleBooleanNullable(d1.Tonus);
				res = res + handleBooleanNullable(d1.HoldsHeadInMidPosition);
				res = res + handleBooleanNullable(d1.HeadControlWhileSitting);
				res = res + handleBooleanNullable(d1.RaisesHeadAndShouldersInStomachPosition);
				res = res + handleBooleanNullable(d1.SupportsSelfOnStretchedArmsInStomachPosition);
				res = res + handleBooleanNullable(d1.RollsFromStomachToBack);
				res = res + handleBooleanNullable(d1.RollsFromBackToStomach);
				res = res + handleBooleanNullable(d1.PullsUpByArmsFromSittingPosition);
				res = res + handleBooleanNullable(d1.MovesThingsBetweenHands);
				res = res + handleBooleanNullable(d1.StandsOnFlatFoot);
				res = res + handleBooleanNullable(d1.SitSteadilyWithoutSupport);
				res = res + handleBooleanNullable(d1.IsPreparingToCrawl);
				res = res + handleBooleanNullable(d1.IsPreparingToStandUpWithSupport);
			}
			else
			{
				res = res + generateFalse(14);
			}
			return res;
		}

		/// <summary>
		/// Labelled motor values for visit D, in the same order as the 14 string fields.
		/// </summary>
		public CsvRowData gen_D1_motorikCsv(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Motorik D, ingen bemærkninger", handleBooleanNullable(d1?.NormalConditionsMotorSkills));
				res.AddValue("Tonus D", handleBooleanNullable(d1?.Tonus));
				res.AddValue("Holder hovedet i midtstilling D", handleBooleanNullable(d1?.HoldsHeadInMidPosition));
				res.AddValue("Hovedkontrol i siddende stilling D", handleBooleanNullable(d1?.HeadControlWhileSitting));
				res.AddValue("Løfter hoved og skuldre i maveleje D", handleBooleanNullable(d1?.RaisesHeadAndShouldersInStomachPosition));
				res.AddValue("Støtter på strakte arme i maveleje D", handleBooleanNullable(d1?.SupportsSelfOnStretchedArmsInStomachPosition));
				res.AddValue("Triller fra mave til ryg D", handleBooleanNullable(d1?.RollsFromStomachToBack));
				res.AddValue("Triller fra ryg til mave D", handleBooleanNullable(d1?.RollsFromBackToStomach));
				res.AddValue("Trækker sig op i armene til siddende D", handleBooleanNullable(d1?.PullsUpByArmsFromSittingPosition));
				res.AddValue("Flytter ting fra hånd til hånd D", handleBooleanNullable(d1?.MovesThingsBetweenHands));
				res.AddValue("Støtter på flad fod D", handleBooleanNullable(d1?.StandsOnFlatFoot));
				res.AddValue("Sidder sikkert selv D", handleBooleanNullable(d1?.SitSteadilyWithoutSupport));
				res.AddValue("Lægger an til at kravle D", handleBooleanNullable(d1?.IsPreparingToCrawl));
				res.AddValue("Lægger an til at rejse sig ved støtte D", handleBooleanNullable(d1?.IsPreparingToStandUpWithSupport));
			}
			return res;
		}

		/// <summary>
		/// Seven eye-hand fields for visit D: the C set plus HoldsOn, Releases and PincerGrip.
		/// </summary>
		public string gen_D1_oeje_haandKoordination(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			string res = "";
			if (d1 != null)
			{
				res = res + handleBooleanNullable(d1.NormalConditionsEyeHandCoordination);
				res = res + handleBooleanNullable(d1.PutsHandInMouth);
				res = res + handleBooleanNullable(d1.SeesHand);
				res = res + handleBooleanNullable(d1.Grasps);
				res = res + handleBooleanNullable(d1.HoldsOn);
				res = res + handleBooleanNullable(d1.Releases);
				res = res + handleBooleanNullable(d1.PincerGrip);
			}
			else
			{
				res = res + generateFalse(7);
			}
			return res;
		}


		/// <summary>
		/// Labelled eye-hand values for visit D. There are still exactly seven values, one per
		/// string field.
		/// </summary>
		public CsvRowData gen_D1_oeje_haandKoordinationCsv(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Øje/hånd koordination D", handleBooleanNullable(d1?.NormalConditionsEyeHandCoordination));
				// This label joins two names with a tab, while the value is PutsHandInMouth alone;
				// the next entry carries its own label for SeesHand.
				res.AddValue("Putter ting i munden D" + "\t" + "Ser hånden D", handleBooleanNullable(d1?.PutsHandInMouth));
				res.AddValue("Ser hånden D", handleBooleanNullable(d1?.SeesHand));
				res.AddValue("Griber efter ting D", handleBooleanNullable(d1?.Grasps));
				res.AddValue("Holder fast D", handleBooleanNullable(d1?.HoldsOn));
				res.AddValue("Slipper D", handleBooleanNullable(d1?.Releases));
				res.AddValue("Pincetgreb D", handleBooleanNullable(d1?.PincerGrip));
			}
			return res;
		}

		/// <summary>
		/// Six vision fields for visit D, the same set as visit C.
		/// </summary>
		public string gen_D1_syn(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			string res = "";
			if (d1 != null)
			{
				res = res + handleBooleanNullable(d1.NormalConditionsVision);
				res = res + handleBooleanNullable(d1.EyeContact);
				res = res + handleBooleanNullable(d1.Fixates);
				res = res + handleBooleanNullable(d1.Follows90Degree);
				res = res + handleBooleanNullable(d1.Follows180Degree);
				res = res + handleBooleanNullable(d1.Squints);
			}
			else
			{
				res = res + generateFalse(6);
			}
			return res;
		}

		/// <summary>
		/// Labelled vision values for visit D.
		/// </summary>
		public CsvRowData gen_D1_synCsv(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			var res = new CsvRowData();
			{
				res.AddValue("Syn D, ingen bemærkninger", handleBooleanNullable(d1?.NormalConditionsVision));
				res.AddValue("Øjenkontakt D", handleBooleanNullable(d1?.EyeContact));
				res.AddValue("Fikserer D", handleBooleanNullable(d1?.Fixates));
				res.AddValue("Følger 90 grader D", handleBooleanNullable(d1?.Follows90Degree));
				res.AddValue("Følger 180 grader D", handleBooleanNullable(d1?.Follows180Degree));
				res.AddValue("Skeler D", handleBooleanNullable(d1?.Squints));
			}
			return res;
		}

		/// <summary>
		/// Four communication fields for visit D, the same set as visit C.
		/// </summary>
		public string gen_D1_kommunikation(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			string res = "";
			if (d1 != null)
			{
				res = res + handleBooleanNullable(d1.NormalConditionsCommunication);
				res = res + handleBooleanNullable(d1.Smiles);
				res = res + handleBooleanNullable(d1.Babbles);
				res = res + handleBooleanNullable(d1.BabblesVaried);
			}
			else
			{
				res = res + generateFalse(4);
			}
			return res;
		}

		/// <summary>
		/// Labelled communication values for visit D.
		/// </summary>
		public CsvRowData gen_D1_kommunikationCsv(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Kommunikation D, ingen bemærkninger", handleBooleanNullable(d1?.NormalConditionsCommunication));
				res.AddValue("Smiler D", handleBooleanNullable(d1?.Smiles));
				res.AddValue("Pludrer D", handleBooleanNullable(d1?.Babbles));
				res.AddValue("Pludrer varieret D", handleBooleanNullable(d1?.BabblesVaried));
			}
			return res;
		}

		/// <summary>
		/// Tactile pair for visit D.
		/// </summary>
		public string gen_D1_taktilSans(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			string res = "";
			if (d1 != null)
			{
				res = res + handleBooleanNullable(d1.NormalConditionsTactileSense);
				res = res + handleBooleanNullable(d1.TouchIsComfort);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		/// <summary>
		/// Labelled tactile pair for visit D.
		/// </summary>
		public CsvRowData gen_D1_taktilSansCsv(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			var res = new CsvRowData();
			{
				res.AddValue("Taktil sans D, ingen bemærkninger", handleBooleanNullable(d1?.NormalConditionsTactileSense));
				res.AddValue("Berøring=velvære D", handleBooleanNullable(d1?.TouchIsComfort));
			}
			return res;
		}

		/// <summary>
		/// Sound observation pair for visit D.
		/// </summary>
		public string gen_D1_foraeldrenesObservationerLyde(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			string res = "";
			if (d1 != null)
			{
				res = res + handleBooleanNullable(d1.NormalConditionsParentObservationsSound);
				res = res + handleBooleanNullable(d1.AbnormalConditionsParentObservationsSound);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		/// <summary>
		/// Labelled sound pair for visit D.
		/// </summary>
		public CsvRowData gen_D1_foraeldrenesObservationerLydeCsv(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			var res = new CsvRowData();
			{
				res.AddValue("Reagerer barnet på lyde D", handleBooleanNullable(d1?.NormalConditionsParentObservationsSound));
				res.AddValue("Reagerer barnet på lyde abnormal D", handleBooleanNullable(d1?.AbnormalConditionsParentObservationsSound));
			}
			return res;
		}

		/// <summary>
		/// Vision observation pair for visit D.
		/// </summary>
		public string gen_D1_foraeldrenesObservationerSerBarnet(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			string res = "";
			if (d1 != null)
			{
				res = res + handleBooleanNullable(d1.NormalConditionsParentObservationsVision);
				res = res + handleBooleanNullable(d1.AbnormalConditionsParentObservationsVision);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		/// <summary>
		/// Labelled vision pair for visit D.
		/// </summary>
		public CsvRowData gen_D1_foraeldrenesObservationerSerBarnetCsv(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Ser barnet D", handleBooleanNullable(d1?.NormalConditionsParentObservationsVision));
				res.AddValue("Ser barnet abnormal D", handleBooleanNullable(d1?.AbnormalConditionsParentObservationsVision));
			}
			return res;
		}

		/// <summary>
		/// Squint observation pair for visit D; like visit C, the row builders place it after the
		/// excretion pair.
		/// </summary>
		public string gen_D1_foraeldrenesObservationerSkelerBarnet(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			string res = "";
			if (d1 != null)
			{
				res = res + handleBooleanNullable(d1.NormalConditionsParentObservationsSquinting);
				res = res + handleBooleanNullable(d1.AbnormalConditionsParentObservationsSquinting);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		/// <summary>
		/// Labelled squint pair for visit D.
		/// </summary>
		public CsvRowData gen_D1_foraeldrenesObservationerSkelerBarnetCsv(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Skeler barnet D", handleBooleanNullable(d1?.NormalConditionsParentObservationsSquinting));
				res.AddValue("Skeler barnet abnormal D", handleBooleanNullable(d1?.AbnormalConditionsParentObservationsSquinting));
			}
			return res;
		}

		/// <summary>
		/// Excretion observation pair for visit D.
		/// </summary>
		public string gen_D1_foraeldrenesObservationerUdskillelser(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			string res = "";
			if (d1 != null)
			{
				res = res + handleBooleanNullable(d1.NormalConditionsParentObservationsSeparations);
				res = res + handleBooleanNullable(d1.AbnormalConditionsParentObservationsSeparations);
			}
			else
			{
				res = res + generateFalse(2);
			}
			return res;
		}

		/// <summary>
		/// Labelled excretion pair for visit D.
		/// </summary>
		public CsvRowData gen_D1_foraeldrenesObservationerUdskillelserCsv(JournalSchemaDevelopmentSchemaDataObject d1)
		{
			var res = new CsvRowData();

			{
				res.AddValue("Udskillelser D", handleBooleanNullable(d1?.NormalConditionsParentObservationsSeparations));
				res.AddValue("Udskillelser abnormal D", handleBooleanNullable(d1?.AbnormalConditionsParentObservationsSeparations));
			}
			return res;
		}

		//BOEL
		public string gen_BOEL(JournalSchemaBOELDataObject sb1, JournalSchemaBOELDataObject sb2)
		{
			// The BOEL block is a not-performed flag, then 17 fields for sb1 and 17 for sb2 (14
			// items, test date, ok flag, trailing "0"), 35 fields in total.
			string res = "";
			// The non-short-circuit & evaluates both null checks, which is harmless since they
			// have no side effects. The not-performed flag is taken from sb1 only when both tests
			// exist.
			if ((sb1 != null) & (sb2 != null))
			{
				// handleIntBoolean turns the stored value into "1" or "0" via the two literals
				// passed here.
				res = res + handleIntBoolean(sb1.BoelNotPerformed, "1", "0");
			}
			else
			{
				// With either test missing, one placeholder takes the flag's column.
				res = res + generateFalse(1);
			}
			// The 14 BOEL items for the first test are written in a fixed order that is repeated
			// for sb2 below.
			if (sb1 != null)
			{
				res = res + handleIntBoolean(sb1.SteadyMovementOfHead, "1", "0");
				res = res + handleIntBoolean(sb1.EyeContact, "1", "0");
				res = res + handleIntBoolean(sb1.GraspsForStick, "1", "0");
				res = res + handleIntBoolean(sb1.HoldsOn, "1", "0");
				res = res + handleIntBoolean(sb1.ContactSmile, "1", "0");
				res = res + handleIntBoolean(sb1.FollowsStickWithEyes, "1", "0");
				res = res + handleIntBoolean(sb1.EyeAxisParallel, "1", "0");
				res = res + handleIntBoolean(sb1.ConstantBabbling, "1", "0");
				res = res + handleIntBoolean(sb1.PutsStickInMouth, "1", "0");
				res = res + handleIntBoolean(sb1.FollowsMobileWithEyes, "1", "0");
				res = res + handleIntBoolean(sb1.TurnsLeftForBellNo1, "1", "0");
				res = res + handleIntBoolean(sb1.TurnsRightForBellNo1, "1", "0");
				res = res + handleIntBoolean(sb1.TurnsLeftForBellNo2, "1", "0");
				res = res + handleIntBoolean(sb1.TurnsRightForBellNo2, "1", "0");
				// The test date is written as ddMMyyyy through handleString; the separator is
				// added here because the date is built without one.
				res = res + handleString(sb1.TestDate.ToString("ddMMyyyy"), "") + separator;
				// IsBOELOk gives "1" or "0", followed by a field that is always "0" in both
				// branches.
				if (sb1.IsBOELOk) res = res + "1" + separator + "0" + separator;
				else res = res + "0" + separator + "0" + separator;
			}
			else
			{
				// Fourteen placeholders cover the missing first test's items.
				res = res + generateFalse(14);
				// The leading separator leaves the date field empty, and the two "0" fields match
				// the ok flag and the trailing zero.
				res = res + separator + "0" + separator + "0" + separator;
			}
			// The second test uses the same 17-field layout as the first.
			if (sb2 != null)
			{
				res = res + handleIntBoolean(sb2.SteadyMovementOfHead, "1", "0");
				res = res + handleIntBoolean(sb2.EyeContact, "1", "0");
				res = res + handleIntBoolean(sb2.GraspsForStick, "1", "0");
				res = res + handleIntBoolean(sb2.HoldsOn, "1", "0");
				res = res + handleIntBoolean(sb2.ContactSmile, "1", "0");
				res = res + handleIntBoolean(sb2.FollowsStickWithEyes, "1", "0");
				res = res + handleIntBoolean(sb2.EyeAxisParallel, "1", "0");
				res = res + handleIntBoolean(sb2.ConstantBabbling, "1", "0");
				res = res + handleIntBoolean(sb2.PutsStickInMouth, "1", "0");
				res = res + handleIntBoolean(sb2.FollowsMobileWithEyes, "1", "0");
				res = res + handleIntBoolean(sb2.TurnsLeftForBellNo1, "1", "0");
				res = res + handleIntBoolean(sb2.TurnsRightForBellNo1, "1", "0");
				res = res + handleIntBoolean(sb2.TurnsLeftForBellNo2, "1", "0");
				res = res + handleIntBoolean(sb2.TurnsRightForBellNo2, "1", "0");
				res = res + handleString(sb2.TestDate.ToString("ddMMyyyy"), "") + separator;
				if (sb2.IsBOELOk) res = res + "1" + separator + "0" + separator;
				else res = res + "0" + separator + "0" + separator;
			}
			else
			{
				// The missing second test is padded the same way as a missing first test: 14
				// placeholders, an empty date and two "0" fields.
				res = res + generateFalse(14);
				res = res + separator + "0" + separator + "0" + separator;
			}

			return res;
		}

		/// <summary>
		/// CSV form of the BOEL block. It always adds 35 values, passing a third "0" argument to
		/// the helper for null input. Unlike the string form, BoelNotPerformed is read from sb1
		/// alone, without requiring sb2.
		/// </summary>
		public CsvRowData gen_BOELCsv(JournalSchemaBOELDataObject sb1, JournalSchemaBOELDataObject sb2)
		{
			var res = new CsvRowData();

			{
				// When sb1 is null, sb1?.BoelNotPerformed is null and the helper's third argument
				// supplies the value.
				res.AddValue("BoelNotPerformed", handleIntBoolean(sb1?.BoelNotPerformed, "1", "0", "0"));
				res.AddValue("SteadyMovementOfHead", handleIntBoolean(sb1?.SteadyMovementOfHead, "1", "0", "0"));
				res.AddValue("EyeContact", handleIntBoolean(sb1?.EyeContact, "1", "0", "0"));
				res.AddValue("GraspsForStick", handleIntBoolean(sb1?.GraspsForStick, "1", "0", "0"));
				res.AddValue("HoldsOn", handleIntBoolean(sb1?.HoldsOn, "1", "0", "0"));
				res.AddValue("ContactSmile", handleIntBoolean(sb1?.ContactSmile, "1", "0", "0"));
				res.AddValue("FollowsStickWithEyes", handleIntBoolean(sb1?.FollowsStickWithEyes, "1", "0", "0"));
				res.AddValue("EyeAxisParallel", handleIntBoolean(sb1?.EyeAxisParallel, "1", "0", "0"));
				res.AddValue("ConstantBabbling", handleIntBoolean(sb1?.ConstantBabbling, "1", "0", "0"));
				res.AddValue("PutsStickInMouth", handleIntBoolean(sb1?.PutsStickInMouth, "1", "0", "0"));
				res.AddValue("FollowsMobileWithEyes", handleIntBoolean(sb1?.FollowsMobileWithEyes, "1", "0", "0"));
				res.AddValue("TurnsLeftForBellNo1", handleIntBoolean(sb1?.TurnsLeftForBellNo1, "1", "0", "0"));
				res.AddValue("TurnsRightForBellNo1", handleIntBoolean(sb1?.TurnsRightForBellNo1, "1", "0", "0"));
				res.AddValue("TurnsLeftForBellNo2", handleIntBoolean(sb1?.TurnsLeftForBellNo2, "1", "0", "0"));
				res.AddValue("TurnsRightForBellNo2", handleIntBoolean(sb1?.TurnsRightForBellNo2, "1", "0", "0"));
				// The date is empty rather than "0" when the test is missing, matching the empty
				// date field in the string form.
				res.AddValue("Dato", sb1 == null ? string.Empty : handleString(sb1.TestDate.ToString("ddMMyyyy"), ""));
				// handleBool receives a nullable bool here, which is null when sb1 is absent.
				res.AddValue("IsBOELOk", handleBool(sb1?.IsBOELOk, "1", "0"));
				// A constant "0" matches the trailing zero field that the string form writes after
				// each ok flag.
				res.AddValue("N", "0");
				// The second test's values repeat the first test's labels exactly, so the labels
				// alone cannot tell the two tests apart; only their position can.
				res.AddValue("SteadyMovementOfHead", handleIntBoolean(sb2?.SteadyMovementOfHead, "1", "0", "0"));
				res.AddValue("EyeContact", handleIntBoolean(sb2?.EyeContact, "1", "0", "0"));
				res.AddValue("GraspsForStick", handleIntBoolean(sb2?.GraspsForStick, "1", "0", "0"));
				res.AddValue("HoldsOn", handleIntBoolean(sb2?.HoldsOn, "1", "0", "0"));
				res.AddValue("ContactSmile", handleIntBoolean(sb2?.ContactSmile, "1", "0", "0"));
				res.AddValue("FollowsStickWithEyes", handleIntBoolean(sb2?.FollowsStickWithEyes, "1", "0", "0"));
				res.AddValue("EyeAxisParallel", handleIntBoolean(sb2?.EyeAxisParallel, "1", "0", "0"));
				res.AddValue("ConstantBabbling", handleIntBoolean(sb2?.ConstantBabbling, "1", "0", "0"));
				res.AddValue("PutsStickInMouth", handleIntBoolean(sb2?.PutsStickInMouth, "1", "0", "0"));
				res.AddValue("FollowsMobileWithEyes", handleIntBoolean(sb2?.FollowsMobileWithEyes, "1", "0", "0"));
				res.AddValue("TurnsLeftForBellNo1", handleIntBoolean(sb2?.TurnsLeftForBellNo1, "1", "0", "0"));
				res.AddValue("TurnsRightForBellNo1", handleIntBoolean(sb2?.TurnsRightForBellNo1, "1", "0", "0"));
				res.AddValue("TurnsLeftForBellNo2", handleIntBoolean(sb2?.TurnsLeftForBellNo2, "1", "0", "0"));
				res.AddValue("TurnsRightForBellNo2", handleIntBoolean(sb2?.TurnsRightForBellNo2, "1", "0", "0"));
				res.AddValue("Dato", sb2 == null ? string.Empty : handleString(sb2.TestDate.ToString("ddMMyyyy"), ""));
				res.AddValue("IsBOELOk", handleBool(sb2?.IsBOELOk, "1", "0"));
				// This closing constant keeps the sb2 group at 17 values, the same as the sb1
				// group.
				res.AddValue("N", "0");
			}

			return res;
		}

		/// <summary>
		/// One-argument overload that ignores sb2 and always returns an empty string.
		/// </summary>
		public string gen_BOEL(JournalSchemaBOELDataObject sb2)
		{
			return ("");
		}
		#endregion Generering af Journal Data CSV Linie

		/// <summary>
		/// Takes no input and always returns an empty string.
		/// </summary>
		public string gen_ForaeldrenesBeskrivelseAfBarnetsPersonlighed()
		{
			return "";
		}
	}
}
