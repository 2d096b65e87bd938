/*
 * Builds one export record of a school child's health examination in two forms: a text line with
 * no field names, from genSchemaLine, and a row of named values, from genSchemaCsv. Both run the
 * same sections in the same order, and each section has a text method and a Csv twin that read the
 * same properties. The visit, presence, well-being and observation sections read a
 * PreSchoolHealthDataObject. The CPR section reads the ChildObject plus child details looked up
 * through DataManagerFactory, and the tactile, language and motor sections read an
 * IntroductorySchoolingDataObject. When the health or schooling object is null, the text sections
 * write placeholder fields so that later fields keep their positions.
 */
using System;
using System.Linq;
using System.Text;
using PrireRel.ObdeRa.Child.BM.IntroductorySchoolingSchema;
using PrireRel.ObdeRa.Child.BM.PreSchoolHealthSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.Journal;
using System.Reflection;
using log4net;
using System.Xml.Serialization;
using System.Reflection.Emit;
using log4net.Core;
using NullableTypes;

using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.ChildDetails.DL;


namespace PrireRel.ObdeRa.Export.DKSJ
{
    /// <summary>
    /// Defines el. the DKSJ type of schema for link export
    /// 
    /// </summary>
    public class undersoegelseObservationerSkolebarnSchema : ExportSchema
    {
        /// <summary>
        /// Set once in the constructor; both generation methods use it to log each section as it
        /// completes.
        /// </summary>
        log4net.ILog log;

        /// <summary>
        /// Schema version and title are fixed strings returned on every call.
        /// </summary>
        public string SchemaVersion { get { return "1"; } }
        public string SchemaTitel { get { return "Sundhedsplejerskens undersøgelse og observationer af skolebarnet"; } }
        /// <summary>
        /// Static, so callers can read the identifier without creating a schema instance.
        /// </summary>
        public static string ObdeRaId { get { return "4"; } }

        public undersoegelseObservationerSkolebarnSchema()
            : base()
        {
            // GetCurrentMethod().DeclaringType resolves to this class at run time, so log entries
            // are filed under its name without writing the type out.
            log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        }

        /// <summary>
        /// Concatenates every section into one line. The line carries no field names, so a field is
        /// known only by its position: moving, adding or dropping a section, or changing a
        /// section's field count, shifts every field after it. c is dereferenced inside
        /// genCPRKommune before any null test, so c must not be null. A null pshd or iss only
        /// produces placeholder fields.
        /// </summary>
        public string genSchemaLine(ChildObject c, IntroductorySchoolingDataObject iss, PreSchoolHealthDataObject pshd)
        {
            StringBuilder sb = new StringBuilder("");
            sb.Append(genBesoegsDatoAndLogin(pshd));
            sb.Append(genTilstede(pshd));
            sb.Append(genCPRKommune(c));
            sb.Append(genBarnetsPerspektiv(pshd));
            // Debug entries follow each section from genBarnetsPerspektiv onward. If the log stops
            // after one of them, the exception came from the next section or from the three
            // sections before the first entry.
            log.Debug("genBarnetsPerspektiv - done");
            sb.Append(genFysiskAktivitet(pshd));
            log.Debug("genFysiskAktivitet - done");
            sb.Append(genMadOgMaaltider(pshd));
            log.Debug("genMadOgMaaltider - done");
            sb.Append(genForaeldreBarnRelation(pshd));
            log.Debug("genForaeldreBarnRelation - done");
            sb.Append(genSundhedsplejerskensObservationOgKontaktMedBarnet(pshd));
            log.Debug("genSundhedsplejerskensObservationOgKontaktMedBarnet - done");
            // From here on, every field comes from the schooling object iss. Each of these
            // sections except genSprogObservation begins with its own date and grade fields.
            sb.Append(genTaktilSans(iss));
            log.Debug("genTaktilSans - done");
            sb.Append(genSprogObservation(iss));
            log.Debug("genSprogObservation - done");
            sb.Append(genMotorik(iss));
            log.Debug("genMotorik - done");
            sb.Append(genMotorikOpfoelgning(iss));
            log.Debug("genMotorikOpfoelgning - done");
            return sb.ToString();
        }

        /// <summary>
        /// Produces the same sections in the same order as genSchemaLine, but each value carries a
        /// column name and each section's row is merged in through AddMultiple. The Csv sections
        /// never write separators. They use null-conditional access instead of a separate null
        /// branch. Several column names, such as Dato and Grade, appear in more than one section.
        /// </summary>
        public CsvRowData genSchemaCsv(
            ChildObject c, 
            IntroductorySchoolingDataObject iss, 
            PreSchoolHealthDataObject pshd)
        {
            CsvRowData csvRowData = new CsvRowData();
            csvRowData.AddMultiple(genBesoegsDatoAndLoginCsv(pshd));
            csvRowData.AddMultiple(genTilstedeCsv(pshd));
            // genCPRKommuneCsv dereferences c before any null handling, so c must be non-null here
            // as well.
            csvRowData.AddMultiple(genCPRKommuneCsv(c));
            csvRowData.AddMultiple(genBarnetsPerspektivCsv(pshd));
            log.Debug("genBarnetsPerspektiv - done");
            csvRowData.AddMultiple(genFysiskAktivitetCsv(pshd));
            log.Debug("genFysiskAktivitet - done");
            csvRowData.AddMultiple(genMadOgMaaltiderCsv(pshd));
            log.Debug("genMadOgMaaltider - done");
            csvRowData.AddMultiple(genForaeldreBarnRelationCsv(pshd));
            log.Debug("genForaeldreBarnRelation - done");
            csvRowData.AddMultiple(genSundhedsplejerskensObservationOgKontaktMedBarnetCsv(pshd));
            log.Debug("genSundhedsplejerskensObservationOgKontaktMedBarnet - done");
            csvRowData.AddMultiple(genTaktilSansCsv(iss));
            log.Debug("genTaktilSans - done");
            csvRowData.AddMultiple(genSprogObservationCsv(iss));
            log.Debug("genSprogObservation - done");
            csvRowData.AddMultiple(genMotorikCsv(iss));
            log.Debug("genMotorik - done");
            csvRowData.AddMultiple(genMotorikOpfoelgningCsv(iss));
            log.Debug("genMotorikOpfoelgning - done");
            return csvRowData;
        }

        /// <summary>
        /// Writes two fields: the documented date and the documenter's initials. The date uses
        /// ddMMyyyy, which is two digits each for day and month and four for the year, with nothing
        /// between them, eight characters in all.
        /// </summary>
        public string genBesoegsDatoAndLogin(PreSchoolHealthDataObject pshd)
        {
            String ret = "";

            if (pshd != null)
            {
                ret += pshd.Documented.ToString("ddMMyyyy") + separator;
                // Header and DocumentedBy are dereferenced directly, so Header must be set
                // whenever pshd is non-null. The initials come from GetDentistInitials applied to
                // DocumentedBy's text form.
                ret += GetDentistInitials(pshd.Header.DocumentedBy.ToString()) + separator;
            }
            else
            {
                // Two separators stand in for the empty date and initials fields, so the following
                // fields keep their positions.
                ret += separator + separator;
            }

            return ret;
        }
        public CsvRowData genBesoegsDatoAndLoginCsv(PreSchoolHealthDataObject pshd)
        {
            CsvRowData csvRowData = new CsvRowData();
            // The cast to object makes the test a plain reference comparison, so any == operator
            // defined for the data type is not used. Dato is empty only when pshd is null.
            csvRowData.AddValue("Dato", (object)pshd == null ? string.Empty : pshd.Documented.ToString("ddMMyyyy"));
            // Initials are left empty when either pshd or its Header is null, so a record without
            // a header still yields a row.
            bool noHeader = pshd == null || pshd.Header == null;
            csvRowData.AddValue("Initials", noHeader ? string.Empty : this.GetDentistInitials(pshd.Header.DocumentedBy.ToString()));
            return csvRowData;
        }

        public string genCPRKommune(ChildObject c)
        {
            // The details are fetched by the text of c.ChildId before c is tested, so c must be
            // non-null. The lookup result may be null, and the ?. further down turns that into a
            // null county code.
            ChildDetailsObject childDetails = (ChildDetailsObject)PrireRel.ObdeRa.Data.DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());

            String ret = "";

            if (c != null)
            {
                // A null CPR leaves the first field empty, but the separator after it is still
                // written, so the county code stays in the second position.
                if (c.Cpr != null)
                    ret += c.Cpr;
                ret += separator;
                // When no child details were found, handleIntNullableValueProper receives null,
                // with an empty string passed as its fallback argument.
                ret += handleIntNullableValueProper(childDetails?.HomeCountyCode, "");
            }
            else
            {
                ret += separator + separator;
            }

            return ret;
        }
        public CsvRowData genCPRKommuneCsv(ChildObject c)
        {
            ChildDetailsObject childDetails = (ChildDetailsObject)PrireRel.ObdeRa.Data.DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            CsvRowData csvRowData = new CsvRowData();
            // Cpr is added as it is and may be null. Only the county column is given an
            // empty-string fallback.
            csvRowData.AddValue("Cpr", c?.Cpr);
            csvRowData.AddValue("Kommune Nr", handleIntNullableValueProper(childDetails?.HomeCountyCode, ""));
            return csvRowData;
        }

        /// <summary>
        /// Writes three presence flags through handleBooleanNullable: mother, father and others.
        /// With no pshd, generateFalse(3) writes one value per flag, so the field count is the same
        /// either way.
        /// </summary>
        public string genTilstede(PreSchoolHealthDataObject pshd)
        {
            String ret = "";

            if (pshd != null)
            {
                ret += handleBooleanNullable(pshd.MotherPresent);
                ret += handleBooleanNullable(pshd.FatherPresent);
                ret += handleBooleanNullable(pshd.OthersPresent);
            }
            else
            {
                ret += generateFalse(3);
            }

            return ret;
        }
        public CsvRowData genTilstedeCsv(PreSchoolHealthDataObject pshd)
        {
            CsvRowData csvRowData = new CsvRowData();
            // pshd?.X hands the helper a null when pshd is null, so handleBooleanNullable decides
            // what a missing flag becomes.
            csvRowData.AddValue("Mor", handleBooleanNullable(pshd?.MotherPresent));
            csvRowData.AddValue("Far", handleBooleanNullable(pshd?.FatherPresent));
            csvRowData.AddValue("Andre", handleBooleanNullable(pshd?.OthersPresent));
            return csvRowData;
        }

        /// <summary>
        /// Writes four fields: the visit date, a grade code, a general well-being code and a school
        /// well-being code.
        /// </summary>
        public string genBarnetsPerspektiv(PreSchoolHealthDataObject pshd)
        {
            StringBuilder sb = new StringBuilder("");

            String happyStr = "0"; // 0 = Null(Ingen indikation p?? manglende trivsel i hverken bolig eller skole)
                                // 1 = Meget godt (glad)
                                // 2 = Godt (glad)
                                // 3 = Neutral
                                // 5 = D?ÿrligt (sur)

            String happyStr2 = "0"; // 0 = Null(Ingen indikation p?? manglende trivsel i skole)
                                    // 1 = Meget godt (glad)
                                    // 2 = Godt (glad)
                                    // 3 = Neutral
                                    // 5 = D?ÿrligt (sur)

            if (pshd != null)
            {
                // This date comes from PreSchoolHealthVisitationDate, not Documented, so it can
                // differ from the date written by genBesoegsDatoAndLogin.
                sb.Append(pshd.PreSchoolHealthVisitationDate.ToString("ddMMyyyy") + separator);

                // A first-grade visit writes the literal code 2. Otherwise the zero-grade flag
                // goes through handleBooleanNullable, so the field holds 2 or whatever that helper
                // emits for ZeroGrade.
                if (pshd.FirstGrade == true)
                    sb.Append("2" + separator);
                else
                    sb.Append(handleBooleanNullable(pshd.ZeroGrade));
                
                // The four checks run from least to most positive, and each one overwrites
                // happyStr, so the most positive flag that is set wins. For example, Unhappy and
                // Happy both true gives "2", while no flag set leaves "0".
                if (pshd.ChildMostlyFeelUnhappy.IsTrue == true)
                {
                    happyStr = "5";
                };
                if (pshd.ChildMostlyFeelNeutral.IsTrue == true)
                {
                    happyStr = "3";
                }
                if (pshd.ChildMostlyFeelHappy.IsTrue == true)
                {
                    happyStr = "2";
                }
                if (pshd.ChildMostlyFeelVeryHappy.IsTrue == true)
                {
                    happyStr = "1";
                }
                    
                sb.Append(happyStr + separator);
            }
            else
            {
                // With no pshd, three fields are written: "0", then an empty field, then happyStr.
                // happyStr is still "0" because no flag was read.
                sb.Append(
                    "0" + separator +
                    separator +
                    happyStr + separator
                    );
            }

            // The school code uses the same overwrite order. For example,
            // ChildInSchoolMostlyFeelNeutral and ChildInSchoolMostlyFeelVeryHappy both true yields
            // "1".
            if (pshd != null)
            {
                if (pshd.ChildInSchoolMostlyFeelUnhappy.IsTrue == true)
                {
                    happyStr2 = "5";
                };
                if (pshd.ChildInSchoolMostlyFeelNeutral.IsTrue == true)
                {
                    happyStr2 = "3";
                }
                if (pshd.ChildInSchoolMostlyFeelHappy.IsTrue == true)
                {
                    happyStr2 = "2";
                }
                if (pshd.ChildInSchoolMostlyFeelVeryHappy.IsTrue == true)
                {
                    happyStr2 = "1";
                }
                sb.Append(happyStr2 + separator);


            }
            else
            {
                // Without pshd the school code stays "0", so this last field is still present.
                sb.Append(happyStr2 + separator);
            }

            return sb.ToString();
        }
        /// <summary>
        /// Computes the two well-being codes with the same overwrite order as genBarnetsPerspektiv,
        /// but guards every flag with pshd != null instead of using a separate branch.
        /// </summary>
        public CsvRowData genBarnetsPerspektivCsv(PreSchoolHealthDataObject pshd)
        {
            CsvRowData csvRowData = new CsvRowData();

            string happyStr = "0"; // 0 = Null(Ingen indikation p?? manglende trivsel i hverken bolig eller skole)
                                // 1 = Meget godt (glad)
                                // 2 = Godt (glad)
                                // 3 = Neutral
                                // 5 = D?ÿrligt (sur)

            string happyStr2 = "0"; // 0 = Null(Ingen indikation p?? manglende trivsel i skole)
                                    // 1 = Meget godt (glad)
                                    // 2 = Godt (glad)
                                    // 3 = Neutral
                                    // 5 = D?ÿrligt (sur)
            csvRowData.AddValue("Dato", (object)pshd == null ? string.Empty : pshd.PreSchoolHealthVisitationDate.ToString("ddMMyyyy"));
            // Grade is "2" only for a non-null pshd whose FirstGrade is true. In every other case
            // the helper receives ZeroGrade, or null when pshd is null.
            csvRowData.AddValue("Grade", pshd != null && pshd.FirstGrade == true ? "2" : handleBooleanNullable(pshd?.ZeroGrade));
            // The && short-circuit stops .IsTrue from being read on a null pshd. When pshd is
            // null, both codes stay "0".
            if (pshd != null && pshd.ChildMostlyFeelUnhappy.IsTrue)
                happyStr = "5";
            if (pshd != null && pshd.ChildMostlyFeelNeutral.IsTrue)
                happyStr = "3";
            if (pshd != null && pshd.ChildMostlyFeelHappy.IsTrue)
                happyStr = "2";
            if (pshd != null && pshd.ChildMostlyFeelVeryHappy.IsTrue)
                happyStr = "1";
            // Trivsel holds the general code and Skole holds the school code. Each is "0" when no
            // flag applies.
            csvRowData.AddValue("Trivsel", happyStr);
            if (pshd != null && pshd.ChildInSchoolMostlyFeelUnhappy.IsTrue)
                happyStr2 = "5";
            if (pshd != null && pshd.ChildInSchoolMostlyFeelNeutral.IsTrue)
                happyStr2 = "3";
            if (pshd != null && pshd.ChildInSchoolMostlyFeelHappy.IsTrue)
                happyStr2 = "2";
            if (pshd != null && pshd.ChildInSchoolMostlyFeelVeryHappy.IsTrue)
                happyStr2 = "1";
            csvRowData.AddValue("Skole", happyStr2);
            return csvRowData;
        }

        /// <summary>
        /// Writes three physical-activity flags. The generateFalse(3) in the null branch equals
        /// that count, so the fields after this section do not shift.
        /// </summary>
        public string genFysiskAktivitet(PreSchoolHealthDataObject pshd)
        {
            StringBuilder sb = new StringBuilder("");

            if (pshd != null)
            {
                sb.Append(handleBooleanNullable(pshd.PhysicalActivityNoComments));
                sb.Append(handleBooleanNullable(pshd.PhysicalActivityLessThanAnHour));
                sb.Append(handleBooleanNullable(pshd.PhysicalActivityReferral));
            }
            else
            {
                sb.Append(generateFalse(3));
            }

            return sb.ToString();
        }
        public CsvRowData genFysiskAktivitetCsv(PreSchoolHealthDataObject pshd)
        {
            CsvRowData csvRowData = new CsvRowData();
            // Column names are literal strings that copy the property names, so renaming a
            // property does not rename its column.
            csvRowData.AddValue("PhysicalActivityNoComments", handleBooleanNullable(pshd?.PhysicalActivityNoComments));
            csvRowData.AddValue("PhysicalActivityLessThanAnHour", handleBooleanNullable(pshd?.PhysicalActivityLessThanAnHour));
            csvRowData.AddValue("PhysicalActivityReferral", handleBooleanNullable(pshd?.PhysicalActivityReferral));
            return csvRowData;
        }

        /// <summary>
        /// Writes eleven meal flags in a fixed order. If a flag is added or removed, the
        /// generateFalse(11) in the null branch must change with it.
        /// </summary>
        public string genMadOgMaaltider(PreSchoolHealthDataObject pshd)
        {
            StringBuilder sb = new StringBuilder("");

            if (pshd != null)
            {
                sb.Append(handleBooleanNullable(pshd.MealNoComments));
                sb.Append(handleBooleanNullable(pshd.MealBreakfast));
                sb.Append(handleBooleanNullable(pshd.MealLunch));
                sb.Append(handleBooleanNullable(pshd.MealInBetweenMeal));
                sb.Append(handleBooleanNullable(pshd.MealSweets));
                sb.Append(handleBooleanNullable(pshd.MealSoftDrinks));
                sb.Append(handleBooleanNullable(pshd.MealFruitVegetables));
                sb.Append(handleBooleanNullable(pshd.MealMilk));
                sb.Append(handleBooleanNullable(pshd.MealEatAtSchool));
                sb.Append(handleBooleanNullable(pshd.MealOther));
                sb.Append(handleBooleanNullable(pshd.MealReferral));
            }
            else
            {
                sb.Append(generateFalse(11));
            }

            return sb.ToString();
        }
        public CsvRowData genMadOgMaaltiderCsv(PreSchoolHealthDataObject pshd)
        {
            CsvRowData csvRowData = new CsvRowData();
            // Each column gets the helper's value for the flag, with a null argument whenever pshd
            // is null.
            csvRowData.AddValue("MealNoComments", handleBooleanNullable(pshd?.MealNoComments));
            csvRowData.AddValue("MealBreakfast", handleBooleanNullable(pshd?.MealBreakfast));
            csvRowData.AddValue("MealLunch", handleBooleanNullable(pshd?.MealLunch));
            csvRowData.AddValue("MealInBetweenMeal", handleBooleanNullable(pshd?.MealInBetweenMeal));
            csvRowData.AddValue("MealSweets", handleBooleanNullable(pshd?.MealSweets));
            csvRowData.AddValue("MealSoftDrinks", handleBooleanNullable(pshd?.MealSoftDrinks));
            csvRowData.AddValue("MealFruitVegetables", handleBooleanNullable(pshd?.MealFruitVegetables));
            csvRowData.AddValue("MealMilk", handleBooleanNullable(pshd?.MealMilk));
            csvRowData.AddValue("MealEatAtSchool", handleBooleanNullable(pshd?.MealEatAtSchool));
            csvRowData.AddValue("MealOther", handleBooleanNullable(pshd?.MealOther));
            csvRowData.AddValue("MealReferral", handleBooleanNullable(pshd?.MealReferral));
            return csvRowData;
        }

        /// <summary>
        /// Writes six parent-child relation flags. The generateFalse(6) in the null branch must
        /// keep matching that number.
        /// </summary>
        public string genForaeldreBarnRelation(PreSchoolHealthDataObject pshd)
        {
            StringBuilder sb = new StringBuilder("");

            if (pshd != null)
            {
                sb.Append(handleBooleanNullable(pshd.ParentChildRelationNoComments));
                sb.Append(handleBooleanNullable(pshd.ParentChildRelationContact));
                sb.Append(handleBooleanNullable(pshd.ParentChildRelationPhysicalCare));
                sb.Append(handleBooleanNullable(pshd.ParentChildRelationMentalCare));
                sb.Append(handleBooleanNullable(pshd.ParentChildRelationOther));
                sb.Append(handleBooleanNullable(pshd.ParentChildRelationReferral));
            }
            else
            {
                sb.Append(generateFalse(6));
            }

            return sb.ToString();
        }
        public CsvRowData genForaeldreBarnRelationCsv(PreSchoolHealthDataObject pshd)
        {
            CsvRowData csvRowData = new CsvRowData();
            // The column order matches the text form, flag for flag.
            csvRowData.AddValue("ParentChildRelationNoComments", handleBooleanNullable(pshd?.ParentChildRelationNoComments));
            csvRowData.AddValue("ParentChildRelationContact", handleBooleanNullable(pshd?.ParentChildRelationContact));
            csvRowData.AddValue("ParentChildRelationPhysicalCare", handleBooleanNullable(pshd?.ParentChildRelationPhysicalCare));
            csvRowData.AddValue("ParentChildRelationMentalCare", handleBooleanNullable(pshd?.ParentChildRelationMentalCare));
            csvRowData.AddValue("ParentChildRelationOther", handleBooleanNullable(pshd?.ParentChildRelationOther));
            csvRowData.AddValue("ParentChildRelationReferral", handleBooleanNullable(pshd?.ParentChildRelationReferral));
            return csvRowData;
        }

        /// <summary>
        /// Writes nine observation flags. The null branch writes generateFalse(9) so that the field
        /// count matches.
        /// </summary>
        public string genSundhedsplejerskensObservationOgKontaktMedBarnet(PreSchoolHealthDataObject pshd)
        {
            StringBuilder sb = new StringBuilder("");

            if (pshd != null)
            {
                sb.Append(handleBooleanNullable(pshd.ChildObservationNoComments));
                sb.Append(handleBooleanNullable(pshd.ChildObservationSad));
                sb.Append(handleBooleanNullable(pshd.ChildObservationDisruptive));
                sb.Append(handleBooleanNullable(pshd.ChildObservationLackingEyeContact));
                sb.Append(handleBooleanNullable(pshd.ChildObservationSeekingContact));
                sb.Append(handleBooleanNullable(pshd.ChildObservationIntroverted));
                sb.Append(handleBooleanNullable(pshd.ChildObservationHygiene));
                sb.Append(handleBooleanNullable(pshd.ChildObservationOther));
                sb.Append(handleBooleanNullable(pshd.ChildObservationReferral));
            }
            else
            {
                sb.Append(generateFalse(9));
            }

            return sb.ToString();
        }
        public CsvRowData genSundhedsplejerskensObservationOgKontaktMedBarnetCsv(PreSchoolHealthDataObject pshd)
        {
            CsvRowData csvRowData = new CsvRowData();
            // Same nine flags as the text form, each read through pshd?. so that a missing record
            // passes null to the helper.
            csvRowData.AddValue("ChildObservationNoComments", handleBooleanNullable(pshd?.ChildObservationNoComments));
            csvRowData.AddValue("ChildObservationSad", handleBooleanNullable(pshd?.ChildObservationSad));
            csvRowData.AddValue("ChildObservationDisruptive", handleBooleanNullable(pshd?.ChildObservationDisruptive));
            csvRowData.AddValue("ChildObservationLackingEyeContact", handleBooleanNullable(pshd?.ChildObservationLackingEyeContact));
            csvRowData.AddValue("ChildObservationSeekingContact", handleBooleanNullable(pshd?.ChildObservationSeekingContact));
            csvRowData.AddValue("ChildObservationIntroverted", handleBooleanNullable(pshd?.ChildObservationIntroverted));
            csvRowData.AddValue("ChildObservationHygiene", handleBooleanNullable(pshd?.ChildObservationHygiene));
            csvRowData.AddValue("ChildObservationOther", handleBooleanNullable(pshd?.ChildObservationOther));
            csvRowData.AddValue("ChildObservationReferral", handleBooleanNullable(pshd?.ChildObservationReferral));
            return csvRowData;
        }

        /// <summary>
        /// Writes the tactile-sense block: examination date, grade code, an individual-or-group
        /// code, group size, and then six result flags. Grade and mode each become the literal "2"
        /// when their first-grade or group flag is set. Otherwise each takes the helper's output
        /// for the alternative flag.
        /// </summary>
        public string genTaktilSans(IntroductorySchoolingDataObject iss)
        {
            StringBuilder sb = new StringBuilder();

            if (iss != null)
            {
                // The date is read through Header.DocumentedDate, so Header must be set whenever
                // iss is non-null.
                sb.Append(iss.Header.DocumentedDate.ToString("ddMMyyyy") + separator);
                if (iss.TactileSensingFirstGrade.IsTrue == true)
                    sb.Append("2" + separator);
                else
                    sb.Append(handleBooleanNullable(iss.TactileSensingZeroGrade));
                
                // In group mode the size is formatted by handleIntNullableValue, with "99" as the
                // fallback and 2 as its last argument. In individual mode the literal "99" fills
                // the size field, so the field exists in both branches.
                if (iss.TactileSensingGroup == true)
                {
                    sb.Append("2" + separator);
                    sb.Append(handleIntNullableValue(iss.TactileSensingGroupCount, "99", 2));
                }
                else
                {
                    sb.Append(handleBooleanNullable(iss.TactileSensingIndividual));
                    sb.Append("99" + separator);
                }
                sb.Append(handleBooleanNullable(iss.TactileSensingNoComments));
                sb.Append(handleBooleanNullable(iss.TactileSensingNotCompleted));
                sb.Append(handleBooleanNullable(iss.TactileSensing1PointContact));
                sb.Append(handleBooleanNullable(iss.TactileSensing2PointContact));
                sb.Append(handleBooleanNullable(iss.TactileSensingShapeContact));
                sb.Append(handleBooleanNullable(iss.TactileSensingReferral));

            }
            else
            {
                // With no iss, the block still has ten fields: an empty date, "0" for grade, "0"
                // for mode, "99" for size, and six values from generateFalse(6).
                sb.Append(separator);
                sb.Append("0" + separator);
                sb.Append("0" + separator);
                sb.Append("99" + separator);
                sb.Append(generateFalse(6));
            }

            return sb.ToString();
        }
        public CsvRowData genTaktilSansCsv(IntroductorySchoolingDataObject iss)
        {
            CsvRowData csvRowData = new CsvRowData();
            // iss?.Header == null is true for a null iss and for a null Header, so Dato is empty
            // in both cases.
            csvRowData.AddValue("Dato", iss?.Header == null ? string.Empty : iss.Header.DocumentedDate.ToString("ddMMyyyy"));
            csvRowData.AddValue("Grade", iss != null && iss.TactileSensingFirstGrade.IsTrue ? "2" : handleBooleanNullable(iss?.TactileSensingZeroGrade));
            // Unlike the text form, this row always writes TactileSensingIndividual and
            // TactileSensingGroupCount, without testing TactileSensingGroup. The count uses the
            // two-argument form of handleIntNullableValue.
            csvRowData.AddValue("TactileSensingIndividual", handleBooleanNullable(iss?.TactileSensingIndividual));
            csvRowData.AddValue("TactileSensingGroupCount", handleIntNullableValue(iss?.TactileSensingGroupCount, "99"));
            csvRowData.AddValue("TactileSensingNoComments", handleBooleanNullable(iss?.TactileSensingNoComments));
            csvRowData.AddValue("TactileSensingNotCompleted", handleBooleanNullable(iss?.TactileSensingNotCompleted));
            csvRowData.AddValue("TactileSensing1PointContact", handleBooleanNullable(iss?.TactileSensing1PointContact));
            csvRowData.AddValue("TactileSensing2PointContact", handleBooleanNullable(iss?.TactileSensing2PointContact));
            csvRowData.AddValue("TactileSensingShapeContact", handleBooleanNullable(iss?.TactileSensingShapeContact));
            csvRowData.AddValue("TactileSensingReferral", handleBooleanNullable(iss?.TactileSensingReferral));
            return csvRowData;
        }

        /// <summary>
        /// Writes seven language fields. The fourth is always false whatever iss holds, and the
        /// generateFalse(7) in the null branch keeps the same count.
        /// </summary>
        public string genSprogObservation(IntroductorySchoolingDataObject iss)
        {
            StringBuilder sb = new StringBuilder();

            if (iss != null)
            {
                sb.Append(handleBooleanNullable(iss.LanguageNoComments));
                sb.Append(handleBooleanNullable(iss.LanguageNotObserved));
                sb.Append(handleBooleanNullable(iss.LanguagePronunciation));
                sb.Append(handleBooleanNullable(NullableBoolean.False)); // KRAV til Medcom
                sb.Append(handleBooleanNullable(iss.LanguageVocabulary));
                sb.Append(handleBooleanNullable(iss.LanguageAsksQuestions));
                sb.Append(handleBooleanNullable(iss.LanguageReferral));
            }
            else
            {
                sb.Append(generateFalse(7));
            }

            return sb.ToString();
        }
        public CsvRowData genSprogObservationCsv(IntroductorySchoolingDataObject iss)
        {
            CsvRowData csvRowData = new CsvRowData();
            csvRowData.AddValue("LanguageNoComments", handleBooleanNullable(iss?.LanguageNoComments));
            csvRowData.AddValue("LanguageNotObserved", handleBooleanNullable(iss?.LanguageNotObserved));
            csvRowData.AddValue("LanguagePronunciation", handleBooleanNullable(iss?.LanguagePronunciation));
            // LanguageStammer is filled from the constant NullableBoolean.False, which matches
            // position four of the text form, so it never reflects data from iss.
            csvRowData.AddValue("LanguageStammer", handleBooleanNullable(NullableBoolean.False));
            csvRowData.AddValue("LanguageVocabulary", handleBooleanNullable(iss?.LanguageVocabulary));
            csvRowData.AddValue("LanguageAsksQuestions", handleBooleanNullable(iss?.LanguageAsksQuestions));
            csvRowData.AddValue("LanguageReferral", handleBooleanNullable(iss?.LanguageReferral));
            return csvRowData;
        }

        /// <summary>
        /// Writes the first motor-skills block: date, grade code, individual-or-group code, group
        /// size, and fourteen result flags. The null branch produces the same eighteen fields: an
        /// empty date, "0", "0", "99" and generateFalse(14).
        /// </summary>
        public string genMotorik(IntroductorySchoolingDataObject iss)
        {
            StringBuilder sb = new StringBuilder();

            if (iss != null)
            {
                // MotorFunction1ExaminationDate is formatted directly, not read through Header as
                // in the tactile block.
                sb.Append(iss.MotorFunction1ExaminationDate.ToString("ddMMyyyy") + separator);

                if (iss.MotorFunction1FirstGrade.IsTrue == true)
                    sb.Append("2" + separator);
                else
                    sb.Append(handleBooleanNullable(iss.MotorFunction1ZeroGrade));

                // Group mode writes "2" and then the group size, with "99" as the fallback.
                // Individual mode writes the individual flag and the literal "99" as the size,
                // which keeps the field count fixed.
                if (iss.MotorFunction1Group.IsTrue == true)
                {
                    sb.Append("2" + separator);
                    sb.Append(handleIntNullableValue(iss.MotorFunction1GroupCount, "99", 2));
                }
                else
                {
                    sb.Append(handleBooleanNullable(iss.MotorFunction1Individual));
                    sb.Append("99" + separator);
                }
                sb.Append(handleBooleanNullable(iss.MotorFunction1NoComments));
                sb.Append(handleBooleanNullable(iss.MotorFunction1NotCompleted));
                sb.Append(handleBooleanNullable(iss.MotorFunction1Walking));
                sb.Append(handleBooleanNullable(iss.MotorFunction1Jumping));
                sb.Append(handleBooleanNullable(iss.MotorFunction1Balance));
                sb.Append(handleBooleanNullable(iss.MotorFunction1Running));
                sb.Append(handleBooleanNullable(iss.MotorFunction1RightLegStanding));
                sb.Append(handleBooleanNullable(iss.MotorFunction1LeftLegStanding));
                sb.Append(handleBooleanNullable(iss.MotorFunction1RightHandThrowing));
                sb.Append(handleBooleanNullable(iss.MotorFunction1LeftHandThrowing));
                sb.Append(handleBooleanNullable(iss.MotorFunction1CatchBall));
                sb.Append(handleBooleanNullable(iss.MotorFunction1HandChosen));
                sb.Append(handleBooleanNullable(iss.MotorFunction1HandGrip));
                sb.Append(handleBooleanNullable(iss.MotorFunction1Referral));
            }
            else
            {
                sb.Append(separator);
                sb.Append("0" + separator);
                sb.Append("0" + separator);
                sb.Append("99" + separator);
                sb.Append(generateFalse(14));
            }

            return sb.ToString();
        }
        public CsvRowData genMotorikCsv(IntroductorySchoolingDataObject iss)
        {
            CsvRowData csvRowData = new CsvRowData();
            // The date column is an empty string when iss is null.
            csvRowData.AddValue("Dato", iss == null ? "" : iss.MotorFunction1ExaminationDate.ToString("ddMMyyyy"));
            csvRowData.AddValue("klasstrin", iss != null && iss.MotorFunction1FirstGrade.IsTrue ? "2" : handleBooleanNullable(iss?.MotorFunction1ZeroGrade));
            // Mode and size both test MotorFunction1Group, as the text form does. A group record
            // gives "2" and the formatted size. Any other record, or a null iss, gives the
            // individual flag through the helper and "99".
            csvRowData.AddValue("individuel eller gruppe", iss != null && iss.MotorFunction1Group.IsTrue ? "2" : handleBooleanNullable(iss?.MotorFunction1Individual));
            csvRowData.AddValue("GroupCount", iss != null && iss.MotorFunction1Group.IsTrue ? handleIntNullableValue(iss.MotorFunction1GroupCount, "99", 2) : "99");
            csvRowData.AddValue("MotorFunction1NoComments", handleBooleanNullable(iss?.MotorFunction1NoComments));
            csvRowData.AddValue("MotorFunction1NotCompleted", handleBooleanNullable(iss?.MotorFunction1NotCompleted));
            csvRowData.AddValue("MotorFunction1Walking", handleBooleanNullable(iss?.MotorFunction1Walking));
            csvRowData.AddValue("MotorFunction1Jumping", handleBooleanNullable(iss?.MotorFunction1Jumping));
            csvRowData.AddValue("MotorFunction1Balance", handleBooleanNullable(iss?.MotorFunction1Balance));
            csvRowData.AddValue("MotorFunction1Running", handleBooleanNullable(iss?.MotorFunction1Running));
            csvRowData.AddValue("MotorFunction1RightLegStanding", handleBooleanNullable(iss?.MotorFunction1RightLegStanding));
            csvRowData.AddValue("MotorFunction1LeftLegStanding", handleBooleanNullable(iss?.MotorFunction1LeftLegStanding));
            csvRowData.AddValue("MotorFunction1RightHandThrowing", handleBooleanNullable(iss?.MotorFunction1RightHandThrowing));
            csvRowData.AddValue("MotorFunction1LeftHandThrowing", handleBooleanNullable(iss?.MotorFunction1LeftHandThrowing));
            csvRowData.AddValue("MotorFunction1CatchBall", handleBooleanNullable(iss?.MotorFunction1CatchBall));
            csvRowData.AddValue("MotorFunction1HandChosen", handleBooleanNullable(iss?.MotorFunction1HandChosen));
            csvRowData.AddValue("MotorFunction1HandGrip", handleBooleanNullable(iss?.MotorFunction1HandGrip));
            csvRowData.AddValue("MotorFunction1Referral", handleBooleanNullable(iss?.MotorFunction1Referral));
            return csvRowData;
        }

        /// <summary>
        /// Writes the follow-up motor block with the same eighteen-field layout and null
        /// placeholders as genMotorik. It uses its own examination date, grade and group settings.
        /// </summary>
        public string genMotorikOpfoelgning(IntroductorySchoolingDataObject iss)
        {
            StringBuilder sb = new StringBuilder();

            if (iss != null)
            {
                // The follow-up has its own examination date, so it can differ from the first
                // motor block's date.
                sb.Append(iss.MotorFunction2ExaminationDate.ToString("ddMMyyyy") + separator);

                if (iss.MotorFunction2FirstGrade.IsTrue == true)
                    sb.Append("2" + separator);
                else
                    sb.Append(handleBooleanNullable(iss.MotorFunction2ZeroGrade));

                // Group and individual branches mirror genMotorik: "2" plus the size with a "99"
                // fallback, or the individual flag plus "99".
                if (iss.MotorFunction2Group.IsTrue == true)
                {
                    sb.Append("2" + separator);
                    sb.Append(handleIntNullableValue(iss.MotorFunction2GroupCount, "99", 2));
                }
                else
                {
                    sb.Append(handleBooleanNullable(iss.MotorFunction2Individual));
                    sb.Append("99" + separator);
                }
                sb.Append(handleBooleanNullable(iss.MotorFunction2NoComments));
                sb.Append(handleBooleanNullable(iss.MotorFunction1NotCompleted));
                sb.Append(handleBooleanNullable(iss.MotorFunction2Walking));
                sb.Append(handleBooleanNullable(iss.MotorFunction2Jumping));
                sb.Append(handleBooleanNullable(iss.MotorFunction2Balance));
                sb.Append(handleBooleanNullable(iss.MotorFunction2Running));
                sb.Append(handleBooleanNullable(iss.MotorFunction2RightLegStanding));
                sb.Append(handleBooleanNullable(iss.MotorFunction2LeftLegStanding));
                sb.Append(handleBooleanNullable(iss.MotorFunction2RightHandThrowing));
                sb.Append(handleBooleanNullable(iss.MotorFunction2LeftHandThrowing));
                sb.Append(handleBooleanNullable(iss.MotorFunction2CatchBall));
                sb.Append(handleBooleanNullable(iss.MotorFunction2HandChosen));
                sb.Append(handleBooleanNullable(iss.MotorFunction2HandGrip));
                sb.Append(handleBooleanNullable(iss.MotorFunction2Referral));
            }
            else
            {
                // The placeholders match genMotorik's null branch, so both motor blocks take up
                // the same number of fields whether data exists or not.
                sb.Append(separator);
                sb.Append("0" + separator);
                sb.Append("0" + separator);
                sb.Append("99" + separator);
                sb.Append(generateFalse(14));
            }

            return sb.ToString();
        }
        public CsvRowData genMotorikOpfoelgningCsv(IntroductorySchoolingDataObject iss)
        {
            CsvRowData csvRowData = new CsvRowData();
            // Mirrors genMotorikCsv column for column, including its column names. The Dato column
            // is empty when iss is null.
            csvRowData.AddValue("Dato", iss == null ? "" : iss.MotorFunction2ExaminationDate.ToString("ddMMyyyy"));
            csvRowData.AddValue("klasstrin", iss != null && iss.MotorFunction2FirstGrade.IsTrue ? "2" : handleBooleanNullable(iss?.MotorFunction2ZeroGrade));
            csvRowData.AddValue("individuel eller gruppe", iss != null && iss.MotorFunction2Group.IsTrue ? "2" : handleBooleanNullable(iss?.MotorFunction2Individual));
            // The size column is filled only when MotorFunction2Group is set. Otherwise it is
            // "99", as in the text form.
            csvRowData.AddValue("GroupCount", iss != null && iss.MotorFunction2Group.IsTrue ? handleIntNullableValue(iss.MotorFunction2GroupCount, "99", 2) : "99");
            csvRowData.AddValue("MotorFunction2NoComments", handleBooleanNullable(iss?.MotorFunction2NoComments));
            csvRowData.AddValue("MotorFunction1NotCompleted", handleBooleanNullable(iss?.MotorFunction1NotCompleted));
            csvRowData.AddValue("MotorFunction2Walking", handleBooleanNullable(iss?.MotorFunction2Walking));
            csvRowData.AddValue("MotorFunction2Jumping", handleBooleanNullable(iss?.MotorFunction2Jumping));
            csvRowData.AddValue("MotorFunction2Balance", handleBooleanNullable(iss?.MotorFunction2Balance));
            csvRowData.AddValue("MotorFunction2Running", handleBooleanNullable(iss?.MotorFunction2Running));
            csvRowData.AddValue("MotorFunction2RightLegStanding", handleBooleanNullable(iss?.MotorFunction2RightLegStanding));
            csvRowData.AddValue("MotorFunction2LeftLegStanding", handleBooleanNullable(iss?.MotorFunction2LeftLegStanding));
            csvRowData.AddValue("MotorFunction2RightHandThrowing", handleBooleanNullable(iss?.MotorFunction2RightHandThrowing));
            csvRowData.AddValue("MotorFunction2LeftHandThrowing", handleBooleanNullable(iss?.MotorFunction2LeftHandThrowing));
            csvRowData.AddValue("MotorFunction2CatchBall", handleBooleanNullable(iss?.MotorFunction2CatchBall));
            csvRowData.AddValue("MotorFunction2HandChosen", handleBooleanNullable(iss?.MotorFunction2HandChosen));
            csvRowData.AddValue("MotorFunction2HandGrip", handleBooleanNullable(iss?.MotorFunction2HandGrip));
            csvRowData.AddValue("MotorFunction2Referral", handleBooleanNullable(iss?.MotorFunction2Referral));
            return csvRowData;
        }

    }//<--- class undersoegelseObservationerSkolebarnSchema 
}
