/*
 * Builds the Stamdata export for one child, either as one delimited line or as a CsvRowData row
 * with labelled columns. genSchemaLine and genSchemaCsv call the section builders in one fixed
 * order, and that order is the column layout, so the two forms must change together. Most sections
 * fetch the child's details again from DataManagerFactory.ChildDetailsDataManager by c.ChildId,
 * while health, diet, birth and parent growth data come in as arguments. When data is missing,
 * sections write fallback codes such as 0, 99 or 999, so later columns keep their positions. The
 * child's own growth measurements go into separate lines through genGrowthSchemaLine.
 */
using log4net;
using SolteqCare.Api.Client;
using System;
using System.Collections;
using System.Globalization;
using System.Runtime.CompilerServices;
using System.Text;
using PrireRel.Framework;
using PrireRel.Journal.ArcheTypes;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Child.BM.BirthInformation;
using PrireRel.ObdeRa.Child.BM.DietSchema;
using PrireRel.ObdeRa.Child.BM.GrowthChart;
using PrireRel.ObdeRa.Child.BM.HealthChart;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Group.DL;
using PrireRel.ObdeRa.Parent.DL;
using NullableTypes;

namespace PrireRel.ObdeRa.Export
{
    /// <summary>
    /// Represents the details of this implementation of ExportSchema
    /// </summary>
    public class stamdataSchema : ExportSchema
    {
        /// <summary>
        /// Returned as a constant. genSchemaHeader does not read it and writes its own literal
        /// first field.
        /// </summary>
        public string SchemaVersion { get { return "2.2"; } }
        public string SchemaTitel { get { return "Stamdata"; } }
        /// <summary>
        /// Static, and written as the second header field, right after the literal first field.
        /// </summary>
        public static string ObdeRaId { get { return "4"; } }

        /// <summary>
        /// Generates a singleline of data for export, based on the provided objects
        /// </summary>
        /// <returns>string with all data on one line</returns>
        public string genSchemaLine(ChildObject c, ParentObject mother, ParentObject father,
                              JournalSchemaHealthChartDataObject hc, JournalSchemaDietDataObject ds, ArrayList activities, ArrayList groups,
                              JournalSchemaBirthInformationDataObject bi, ArrayList gcMother, ArrayList gcFather)
        {
            // The builder adds no separators of its own; the sections supply them, so plain
            // concatenation gives one delimited line. The call order below is the column order of
            // the export, and moving a call shifts every later column. Several sections, starting
            // with genTolk, read c.ChildId for their lookup, so c must not be null here, even
            // though genChildCpr tolerates a null child.
            StringBuilder sb = new StringBuilder("");
            sb.Append(this.genChildCpr(c));
            sb.Append(this.genForaeldreCPR(mother, father));
            sb.Append(this.genTolk(c));
            sb.Append(this.genFamiliestatus(c));
            sb.Append(this.genBarnForaeldreData(c));
            sb.Append(this.genBefrugtningPlejebarnAdoption(c));
            sb.Append(this.genOrlov(c));
            sb.Append(this.genParentErhverv(c));
            sb.Append(this.genNetvaerk(c));
            sb.Append(this.genRisikofaktorer(c));
            sb.Append(this.genForaeldreskab(c));
            sb.Append(this.genBolig(c));
            sb.Append(this.genPasning(c));
            // The health section takes its data from hc rather than from the child details lookup.
            // A null hc gives 24 fallback fields through generateFalse.
            sb.Append(this.genHelbred(hc));
            
            // Birth data and the parents' growth lists follow. This section reads c.Cpr to derive
            // the child's birth date whenever a parent list has entries.
            sb.Append(this.genVaekstDataForaeldre(c, bi, gcMother, gcFather));
            sb.Append(this.genBarnetsErnaeringOgSpisning(ds));
            sb.Append(this.genVitaminerOgJern(ds));
            return sb.ToString();
        }

        /// <summary>
        /// Generates a singleline of data for export, based on the provided objects
        /// </summary>
        /// <returns>string with all data for csv row</returns>
        public CsvRowData genSchemaCsv(ChildObject c, ParentObject mother, ParentObject father,
                              JournalSchemaHealthChartDataObject hc, JournalSchemaDietDataObject ds, ArrayList activities, ArrayList groups,
                              JournalSchemaBirthInformationDataObject bi, ArrayList gcMother, ArrayList gcFather)
        {
            // Mirrors genSchemaLine section by section and in the same order, using the Csv
            // variants so each value gets a column label. When a section is added or moved, both
            // lists must be kept aligned, or the line and CSV forms stop matching.
            CsvRowData result = new CsvRowData();
            result.AddMultiple(this.genChildCprCsv(c));
            result.AddMultiple(this.genForaeldreCPRCsv(mother, father));
            result.AddMultiple(this.genTolkCsv(c));
            result.AddMultiple(this.genFamiliestatusCsv(c));
            result.AddMultiple(this.genBarnForaeldreDataCsv(c));
            result.AddMultiple(this.genBefrugtningPlejebarnAdoptionCsv(c));
            result.AddMultiple(this.genOrlovCsv(c));
            result.AddMultiple(this.genParentErhvervCsv(c));
            result.AddMultiple(this.genNetvaerkCsv(c));
            result.AddMultiple(this.genRisikofaktorerCsv(c));
            result.AddMultiple(this.genForaeldreskabCsv(c));
            result.AddMultiple(this.genBoligCsv(c));
            result.AddMultiple(this.genPasningCsv(c));
            result.AddMultiple(this.genHelbredCsv(hc));

            result.AddMultiple(this.genVaekstDataForaeldreCsv(c, bi, gcMother, gcFather));
            result.AddMultiple(this.genBarnetsErnaeringOgSpisningCsv(ds));
            result.AddMultiple(this.genVitaminerOgJernCsv(ds));
            return result;
        }

        public string genGrowthSchemaLine(ChildObject c, JournalSchemaGrowthChartDataObject gc)
        {
            // Builds the separate growth line for one measurement: the child's CPR field followed
            // by the measurement fields. A null gc still gives the full set of fallback fields
            // through genVaekst.
            StringBuilder sb = new StringBuilder("");
            sb.Append(this.genVaekstDataBarn(c, gc));
            return sb.ToString();
        }

        public CsvRowData genGrowthSchemaCsv(ChildObject c, JournalSchemaGrowthChartDataObject gc)
        {
            // Same content as genGrowthSchemaLine, with labels.
            CsvRowData result = new CsvRowData();
            result.AddMultiple(this.genVaekstDataBarnCsv(c, gc));
            return result;
        }
        /// <summary>
        /// Generates the header for the schema. Consits of, <br>
        /// - The schema version (2.2) <br>
        /// - The ObdeRa ID <br>
        /// - The county code <br>
        /// </summary>
        /// <param name="c">The child to use for resolving county code</param>
        /// <returns>The string represeting the header</returns>
        public string genSchemaHeader(ChildObject c)
        {
            // The lookup reads c.ChildId, so callers must pass a non-null child. The county code
            // comes from the details object, not from c.
            ChildDetailsObject child = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            String header = "";
            // The header begins with the literal 2 and the static ObdeRaId, each closed by the
            // separator.
            header += "2" + this.separator;
            header += ObdeRaId + this.separator;
            if (c != null)
            {
                // The county code goes through the helper with 0 as the fallback and 4 as the
                // length argument. The else branch writes 0000 plus the separator, the same four
                // digits.
                header += handleIntNullableValueProper(child.HomeCountyCode, "0", 4);
            }
            else
            {
                header += "0000" + this.separator;
            }
            return header;
        }
        #region generate functions
        /// <summary>
        /// Returns cpr-nr of child inside a single string
        /// </summary>
        public string genChildCpr(ChildObject c)
        {
            // There are three outcomes. A child with a CPR gives the trimmed CPR and a separator.
            // A child without one gives an empty field. A null child gives an empty string with no
            // separator at all, so the line has one field fewer.
            StringBuilder sbTrim = new StringBuilder("");
            if (c != null)
            {
                if (c.Cpr != null)
                {
                    sbTrim.Append(c.Cpr.Trim());
                    sbTrim.Append(this.separator);
                }
                else
                {
                    sbTrim.Append(this.separator);
                }
            }
            return sbTrim.ToString();
        }

        public CsvRowData genChildCprCsv(ChildObject c)
        {

            CsvRowData sbTrim = new CsvRowData();
            if (c != null)
            {
                // A null CPR becomes an empty value through ?. and ?? string.Empty. A null child
                // adds no CPR column at all.
                sbTrim.AddValue("CPR", c.Cpr?.Trim() ?? string.Empty);
            }
            return sbTrim;
        }


        /// <summary>
        /// Returns:
        ///     berderes barns nr, 
        ///     berderes søskende nr, 
        ///     flerfødt
        /// </summary>
        public string genBarnForaeldreData(ChildObject c)
        {
            // Each section does its own lookup by c.ChildId, and nothing is cached in this class
            // between sections.
            ChildDetailsObject child = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            StringBuilder sb = new StringBuilder("");
            if (c != null)
            {
                // The two child numbers use 99 as the unknown code with a length argument of 2,
                // and multiple birth uses 0. The else branch writes the same three codes by hand.
                sb.Append(this.handleIntNullableValueProper(child.MothersChildNo, "99", 2));
                sb.Append(this.handleIntNullableValueProper(child.FathersChildNo, "99", 2));
                sb.Append(this.handleIntNullableValueProper(child.MultipleBirth, "0"));
            }
            else
            {
                sb.Append("99" + this.separator);
                sb.Append("99" + this.separator);
                sb.Append("0" + this.separator);
            }
            return sb.ToString();
        }

        public CsvRowData genBarnForaeldreDataCsv(ChildObject c)
        {
            ChildDetailsObject child = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            CsvRowData sb = new CsvRowData();
            // child?. lets a missing details record reach the helper as null, together with the
            // same fallback codes the single-line form uses: 99, 99 and 0.
            sb.AddValue("Felt 16 - Mors barn nr", this.handleIntNullableValueProper(child?.MothersChildNo, "99", 2));
            sb.AddValue("Felt 17 - Fars barn nr", this.handleIntNullableValueProper(child?.FathersChildNo, "99", 2));
            sb.AddValue("Felt 18 - Flerfødt", this.handleIntNullableValueProper(child?.MultipleBirth, "0"));
            return sb;
        }


        /// <summary>
        /// Returnes Mother and father cpr-nr
        /// </summary>
        public string genForaeldreCPR(ParentObject mother, ParentObject father)
        {
            // Always writes exactly two fields, mother first. A missing parent leaves an empty
            // field but still gets its separator, so the father's CPR stays in the second
            // position. The CPR is written as stored, without the Trim used for the child's CPR.
            bool motherB = false;
            bool fatherB = false;
            string tmpR = "";

            if (mother != null)
            {
                motherB = true;
            }
            if (father != null)
            {
                fatherB = true;
            }
            if (motherB)
            {
                tmpR += mother.Cpr;
            }
            tmpR += this.separator;

            if (fatherB)
            {
                tmpR += father.Cpr;
            }
            tmpR += this.separator;
            return tmpR;
        }

        public CsvRowData genForaeldreCPRCsv(ParentObject mother, ParentObject father)
        {
            CsvRowData sb = new CsvRowData();
            // The AddValue call is made for both parents even when one is null, so the mother and
            // father columns keep their places.
            sb.AddValue("moderens", mother?.Cpr);
            sb.AddValue("faderens", father?.Cpr);
            return sb;
        }

        /// <summary>
        /// Mother and father share one mapping through genForaelderOprindelse.
        /// </summary>
        public string genMorOprindelse(ParentObject mother)
        {
            return this.genForaelderOprindelse(mother);
        }

        public string genFarOprindelse(ParentObject father)
        {
            return this.genForaelderOprindelse(father);
        }

        /// <summary>
        /// Returns either 1 or 2 if immigranted from non-danish parents.
        /// Returns nothing if born in DK.
        /// </summary>
        public string genForaelderOprindelse(ParentObject parent)
        {
            // Maps the parent's ImmigrantFirstGeneration value to one field: FirstGeneration gives
            // 1, SecondGeneration 2, Refugee 3, and any other value 0. For example, a parent
            // recorded as Refugee produces 3 followed by the separator.
            StringBuilder end = new StringBuilder("");
            bool parentB = false;

            if (parent != null)
            {
                parentB = true;
            }

            if (parentB)
            {
                if (parent.ImmigrantFirstGeneration == ParentObject.enumEthnicity.FirstGeneration)
                {
                    end.Append("1" + this.separator);
                }
                else
                {
                    if (parent.ImmigrantFirstGeneration == ParentObject.enumEthnicity.SecondGeneration)
                    {
                        end.Append("2" + this.separator);
                    }
                    else
                    {
                        if (parent.ImmigrantFirstGeneration == ParentObject.enumEthnicity.Refugee)
                        {
                            end.Append("3" + this.separator);
                        }
                        else
                        {
                            end.Append("0" + this.separator);
                        }
                    }
                }
            }
            else
            {
                // An absent parent writes one field, like a present parent, so the width of this
                // block does not depend on whether the parent exists.
                end.Append("0" + this.separator);
            }
            return end.ToString();
        }

        /// <summary>
        /// returns child: Tolkning nødvendig
        /// </summary>
        public string genTolk(ChildObject c)
        {
            // Writes one field for whether an interpreter is needed, with the codes 1, 2, 0, 0
            // passed to handleChoices. c must be non-null for the lookup, and the details record
            // is read without a check.
            ChildDetailsObject child = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            return
                ""
                + this.handleChoices(child.IntepreterRequired, "1", "2", "0", "0");
        }

        public CsvRowData genTolkCsv(ChildObject c)
        {
            ChildDetailsObject child = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            CsvRowData sb = new CsvRowData();

            // Same codes as genTolk, stored under its label.
            sb.AddValue("Felt22-TolkNodvendig", this.handleChoices(child.IntepreterRequired, "1", "2", "0", "0"));

            return sb;
        }

        /// <summary>
        /// Returns: 
        ///     If child is enrolled in childcare, 
        ///     day of birth for enrollment, 
        ///     month of birth for enrollment, 
        ///     type of childcare, 
        ///     does child attend after school
        /// </summary>
        public string genPasning(ChildObject c)
        {
            // Writes five fields: the daycare enrolment flag, two start values with 99 as unknown
            // and a length argument of 2, the daycare type and the after-school club answer. The
            // details record is read without a null check, so it must exist for this child.
            ChildDetailsObject child =
                (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            StringBuilder sb = new StringBuilder("");
            sb.Append(this.handleNullableBoolean(child.InDaycare, "0"));
            sb.Append(this.handleIntNullableValue(child.InDayCareStartYear, "99", 2));
            sb.Append(this.handleIntNullableValue(child.InDayCareStartMonth, "99", 2));

            // DaycareType is nullable, and without a value the field is 0. With a value it is cast
            // to choices and given five codes, 1 to 4 and 0, one more than the yes/no fields use.
            if (child.DaycareType.HasValue)
            {
                sb.Append(this.handleChoices((choices)child.DaycareType, "1", "2", "3", "4", "0"));
            }
            else
            {
                sb.Append("0" + this.separator);
            }
            // A missing after-school answer writes 0 directly instead of going through
            // handleChoices.
            if (child.AttendAfterSchoolClub.HasValue)
            {
                sb.Append(this.handleChoices(child.AttendAfterSchoolClub, "1", "2", "0", "0"));
            }
            else
            {
                sb.Append("0" + this.separator);
            }
            return sb.ToString();
        }

        public CsvRowData genPasningCsv(ChildObject c)
        {
            ChildDetailsObject child =
                (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            CsvRowData sb = new CsvRowData();

            // child?. turns a missing record into null values, so the CSV form needs no separate
            // fallback branch.
            sb.AddValue("Skrevet op i pasningstilbud", this.handleNullableBoolean(child?.InDaycare, "0"));
            sb.AddValue("Barnets alder da pasningen blev påbegyndt", this.handleIntNullableValue(child?.InDayCareStartYear, "99", 2));
            sb.AddValue("Barnets alder da pasningen blev påbegyndt", this.handleIntNullableValue(child?.InDayCareStartMonth, "99", 2));

            // A null DaycareType becomes default(choices), the enum's zero value, before it
            // reaches handleChoices. The single-line form writes 0 directly in that case.
            sb.AddValue("Pasningstilbud",
                this.handleChoices(child?.DaycareType ?? default(choices), "1", "2", "3", "4", "0"));
            sb.AddValue("Fritidsordning",
                this.handleChoices(child?.AttendAfterSchoolClub, "1", "2", "0", "0"));

            return sb;
        }

        /// <summary>
        /// Returns: 
        ///     If child is enrolled in recreational-group, 
        ///     if child is enrolled in preschool-group, if child has participated in openday, 
        ///     amount of vaccinations, 
        ///     amount of home-observations within the child's first year, 
        ///     amount of home-observations after the child's first year
        /// </summary>
        public string genGruppeaktivitetOgHjemmebesoeg(ChildObject c, ArrayList aktiviteter, ArrayList grupper)
        {
            // Builds the group, open-day, vaccination-count and home-visit fields, then four
            // constant fields. The lookup reads c.ChildId, so c must be non-null for the call to
            // get past this line.
            ChildDetailsObject child = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            String end = "";

            bool recreationalGroups = false, preSchoolGroups = false;
            // Flags and counters start at false and zero, so a null group or activity list gives
            // the no/empty outcome for its fields.
            int vaccinations = 0, homePostHospital = 0, homeYrTwo = 0;

            if (c != null)
            {
                if (grupper != null)
                {
                    // A group of type TwoWeeks sets the first flag, and any of the four Puckdicle
                    // types sets the second. Several matching groups set the same flag again, and
                    // other group types are ignored.
                    foreach (GroupObject grp in grupper)
                    {
                        switch (grp.GroupType)
                        {
                            case (int)GroupObject.Types.TwoWeeks:
                                recreationalGroups = true;
                                break;
                            case (int)GroupObject.Types.Puckdicle8Months:
                                preSchoolGroups = true;
                                break;
                            case (int)GroupObject.Types.Puckdicle1Year:
                                preSchoolGroups = true;
                                break;
                            case (int)GroupObject.Types.Puckdicle2Year:
                                preSchoolGroups = true;
                                break;
                            case (int)GroupObject.Types.Puckdicle3Year:
                                preSchoolGroups = true;
                                break;
                        }
                    }
                }

                if (aktiviteter != null)
                {
                    // Only two activity type ids are counted, and all other activities are
                    // skipped. Each matching activity adds one, so two entries of the same type
                    // count as two.
                    foreach (ActivityObject a in aktiviteter)
                    {
                        switch (a.TypeId)
                        {
                            case 600000000: //vaccinations
                                vaccinations++;
                                break;
                            case 600000001: //homebesoeg
                                // The split is measured from c.birthDate in ticks against 365
                                // days. A visit 200 days after birth counts in the first group and
                                // one 400 days after counts in the second. A visit exactly 365
                                // days after still counts in the first, because that test is <=
                                // and the second is >.
                                TimeSpan firstYear = TimeSpan.FromDays(365);
                                if (a.StartTime.Subtract(c.birthDate).Ticks <= firstYear.Ticks)
                                    homePostHospital++;
                                if (a.StartTime.Subtract(c.birthDate).Ticks > firstYear.Ticks)
                                    homeYrTwo++;
                                break;
                        }
                    }
                }
            }

            // The two group flags are written as 1 or 0.
            if (recreationalGroups)
            {
                end = end + "1" + this.separator;
            }
            else
            {
                end = end + "0" + this.separator;
            }
            if (preSchoolGroups)
            {
                end = end + "1" + this.separator;
            }
            else
            {
                end = end + "0" + this.separator;
            }
            if (c != null)
            {
                end += this.handleNullableBoolean(child.ParticipatedInOpenday, "0");
            }
            else
            {
                end = end + "0" + this.separator;
            }

            // A count of zero writes an empty field rather than 0. With three vaccinations the
            // field is 3, and the two home-visit counts follow the same rule.
            if (vaccinations > 0)
            {
                end = end + vaccinations.ToString() + this.separator;
            }
            else
            {
                end += this.separator;
            }
            if (homePostHospital > 0)
            {
                end = end + homePostHospital.ToString() + this.separator;
            }
            else
            {
                end += this.separator;
            }
            if (homeYrTwo > 0)
            {
                end = end + homeYrTwo.ToString() + this.separator;
            }
            else
            {
                end += this.separator;
            }
            // The four closing fields do not depend on the input: empty, 0, empty, 0.
            end += this.separator;
            end = end + "0" + this.separator;
            end += this.separator;
            end = end + "0" + this.separator;
            return end;
        }

        /// <summary>
        /// Returns:
        /// <br>- Who child lives with, -05, 0-1:
        /// <br>- Mother
        /// <br>- Father
        /// <br>- Both parents
        /// <br>- Both parents with shared custody
        /// <br>- Others
        /// </summary>
        public string genFamiliestatus(ChildObject c)
        {
            // Writes who the child lives with in four age bands, blended-family answers in the
            // same four bands, and custody in three bands. c must be non-null for the lookup, and
            // child is read without a check, so the details record must exist.
            StringBuilder end = new StringBuilder("");
            ChildDetailsObject child = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            // Within a band the tests run in a fixed order and the first yes wins: both parents
            // gives 1, mother 2, father 3, both part-time 4, and anything else 0. If
            // LivingWithBothParentsZero and LivingWithMotherZero are both yes, the result is 1. An
            // answer of others and no answer at all both give 0.
            if (child.LivingWithBothParentsZero == choices.yes)
            {
                end.Append("1" + this.separator);
            }
            else
            {
                if (child.LivingWithMotherZero == choices.yes)
                {
                    end.Append("2" + this.separator);
                }
                else
                {
                    if (child.LivingWithFatherZero == choices.yes)
                    {
                        end.Append("3" + this.separator);
                    }
                    else
                    {
                        if (child.LivingWithBothParentsPartTimeZero == choices.yes)
                        {
                            end.Append("4" + this.separator);
                        }
                        else
                        {
                            if (child.LivingWithOthersZero == choices.yes)
                            {
                                end.Append("0" + this.separator);
                            }
                            else
                            {
                                end.Append("0" + this.separator);
                            }
                        }
                    }
                }
            }
            // Same chain for the Five band. Each band is decided on its own answers only.
            if (child.LivingWithBothParentsFive == choices.yes)
            {
                end.Append("1" + this.separator);
            }
            else
            {
                if (child.LivingWithMotherFive == choices.yes)
                {
                    end.Append("2" + this.separator);
                }
                else
                {
                    if (child.LivingWithFatherFive == choices.yes)
                    {
                        end.Append("3" + this.separator);
                    }
                    else
                    {
                        if (child.LivingWithBothParentsPartTimeFive == choices.yes)
                        {
                            end.Append("4" + this.separator);
                        }
                        else
                        {
                            if (child.LivingWithOthersFive == choices.yes)
                            {
                                end.Append("0" + this.separator);
                            }
                            else
                            {
                                end.Append("0" + this.separator);
                            }
                        }
                    }
                }
            }
            // Same chain for the PreSchool band, and below for the PostSchool band.
            if (child.LivingWithBothParentsPreSchool == choices.yes)
            {
                end.Append("1" + this.separator);
            }
            else
            {
                if (child.LivingWithMotherPreSchool == choices.yes)
                {
                    end.Append("2" + this.separator);
                }
                else
                {
                    if (child.LivingWithFatherPreSchool == choices.yes)
                    {
                        end.Append("3" + this.separator);
                    }
                    else
                    {
                        if (child.LivingWithBothParentsPartTimePreSchool == choices.yes)
                        {
                            end.Append("4" + this.separator);
                        }
                        else
                        {
                            if (child.LivingWithOthersPreSchool == choices.yes)
                            {
                                end.Append("0" + this.separator);
                            }
                            else
                            {
                                end.Append("0" + this.separator);
                            }
                        }
                    }
                }
            }
            if (child.LivingWithBothParentsPostSchool == choices.yes)
            {
                end.Append("1" + this.separator);
            }
            else
            {
                if (child.LivingWithMotherPostSchool == choices.yes)
                {
                    end.Append("2" + this.separator);
                }
                else
                {
                    if (child.LivingWithFatherPostSchool == choices.yes)
                    {
                        end.Append("3" + this.separator);
                    }
                    else
                    {
                        if (child.LivingWithBothParentsPartTimePostSchool == choices.yes)
                        {
                            end.Append("4" + this.separator);
                        }
                        else
                        {
                            if (child.LivingWithOthersPostSchool == choices.yes)
                            {
                                end.Append("0" + this.separator);
                            }
                            else
                            {
                                end.Append("0" + this.separator);
                            }
                        }
                    }
                }
            }
            // One blended-family field per band. The codes passed are 1, 0, 0, 0, so only one
            // outcome can give 1 and every other outcome gives 0.
            end.Append(this.handleChoices(child.ChildOfDifferentMarriageZero, "1", "0", "0", "0"));
            end.Append(this.handleChoices(child.ChildOfDifferentMarriageFive, "1", "0", "0", "0"));
            end.Append(this.handleChoices(child.ChildOfDifferentMarriagePreSchool, "1", "0", "0", "0"));
            end.Append(this.handleChoices(child.ChildOfDifferentMarriagePostSchool, "1", "0", "0", "0"));
            // Custody per band comes from two boolean answers: mother only gives 1, father only 2,
            // both 3, and any other combination 0. For example, AuthorityMotherZero true with
            // AuthorityFatherZero false gives 1. Custody covers only Zero, Five and PreSchool, so
            // there is no PostSchool field here.
            if (child.AuthorityMotherZero == true && child.AuthorityFatherZero == false)
            {
                end.Append("1" + this.separator);
            }
            else
            {
                if (child.AuthorityFatherZero == true && child.AuthorityMotherZero == false)
                {
                    end.Append("2" + this.separator);
                }
                else
                {
                    if (child.AuthorityMotherZero == true && child.AuthorityFatherZero == true)
                    {
                        end.Append("3" + this.separator);
                    }
                    else
                    {
                        if (child.AuthorityMotherZero == false && child.AuthorityFatherZero == false)
                        {
                            end.Append("0" + this.separator);
                        }
                        else
                        {
                            end.Append("0" + this.separator);
                        }
                    }
                }
            }
            // Same custody rule for the Five band.
            if (child.AuthorityMotherFive == true && child.AuthorityFatherFive == false)
            {
                end.Append("1" + this.separator);
            }
            else
            {
                if (child.AuthorityFatherFive == true && child.AuthorityMotherFive == false)
                {
                    end.Append("2" + this.separator);
                }
                else
                {
                    if (child.AuthorityMotherFive == true && child.AuthorityFatherFive == true)
                    {
                        end.Append("3" + this.separator);
                    }
                    else
                    {
                        if (child.AuthorityMotherFive == false && child.AuthorityFatherFive == false)
                        {
                            end.Append("0" + this.separator);
                        }
                        else
                        {
                            end.Append("0" + this.separator);
                        }
                    }
                }
            }
            // Same custody rule for the PreSchool band, the last field of the section.
            if (child.AuthorityMotherPreSchool == true && child.AuthorityFatherPreSchool == false)
            {
                end.Append("1" + this.separator);
            }
            else
            {
                if (child.AuthorityFatherPreSchool == true && child.AuthorityMotherPreSchool == false)
                {
                    end.Append("2" + this.separator);
                }
                else
                {
                    if (child.AuthorityMotherPreSchool == true && child.AuthorityFatherPreSchool == true)
                    {
                        end.Append("3" + this.separator);
                    }
                    else
                    {
                        if (child.AuthorityMotherPreSchool == false && child.AuthorityFatherPreSchool == false)
                        {
                            end.Append("0" + this.separator);
                        }
                        else
                        {
                            end.Append("0" + this.separator);
                        }
                    }
                }
            }
            // Four living fields, four blended-family fields and three custody fields make up this
            // section, in that order.
            return end.ToString();
        }

        public CsvRowData genFamiliestatusCsv(ChildObject c)
        {
            CsvRowData sb = new CsvRowData();
            // Same decisions and codes as genFamiliestatus, each stored under its own label.
            ChildDetailsObject child = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            if (child.LivingWithBothParentsZero == choices.yes)
            {
                sb.AddValue("Felt5- BorMed", "1" + this.separator);
            }
            else
            {
                if (child.LivingWithMotherZero == choices.yes)
                {
                    sb.AddValue("Felt5- BorMed", "2" + this.separator);
                }
                else
                {
                    if (child.LivingWithFatherZero == choices.yes)
                    {
                        sb.AddValue("Felt5- BorMed", "3" + this.separator);
                    }
                    else
                    {
                        if (child.LivingWithBothParentsPartTimeZero == choices.yes)
                        {
                            sb.AddValue("Felt5- BorMed", "4" + this.separator);
                        }
                        else
                        {
                            if (child.LivingWithOthersZero == choices.yes)
                            {
                                sb.AddValue("Felt5- BorMed", "0" + this.separator);
                            }
                            else
                            {
                                sb.AddValue("Felt5- BorMed", "0" + this.separator);
                            }
                        }
                    }
                }
            }
            if (child.LivingWithBothParentsFive == choices.yes)
            {
                sb.AddValue("Felt6- Bor med 1-5", "1" + this.separator);
            }
            else
            {
                if (child.LivingWithMotherFive == choices.yes)
                {
                    sb.AddValue("Felt6- Bor med 1-5", "2" + this.separator);
                }
                else
                {
                    if (child.LivingWithFatherFive == choices.yes)
                    {
                        sb.AddValue("Felt6- Bor med 1-5", "3" + this.separator);
                    }
                    else
                    {
                        if (child.LivingWithBothParentsPartTimeFive == choices.yes)
                        {
                            sb.AddValue("Felt6- Bor med 1-5", "4" + this.separator);
                        }
                        else
                        {
                            if (child.LivingWithOthersFive == choices.yes)
                            {
                                sb.AddValue("Felt6- Bor med 1-5", "0" + this.separator);
                            }
                            else
                            {
                                sb.AddValue("Felt6- Bor med 1-5", "0" + this.separator);
                            }
                        }
                    }
                }
            }
            if (child.LivingWithBothParentsPreSchool == choices.yes)
            {
                sb.AddValue("Felt7- Bor med indskoling", "1" + this.separator);
            }
            else
            {
                if (child.LivingWithMotherPreSchool == choices.yes)
                {
                    sb.AddValue("Felt7- Bor med indskoling", "2" + this.separator);
                }
                else
                {
                    if (child.LivingWithFatherPreSchool == choices.yes)
                    {
                        sb.AddValue("Felt7- Bor med indskoling", "3" + this.separator);
                    }
                    else
                    {
                        if (child.LivingWithBothParentsPartTimePreSchool == choices.yes)
                        {
                            sb.AddValue("Felt7- Bor med indskoling", "4" + this.separator);
                        }
                        else
                        {
                            if (child.LivingWithOthersPreSchool == choices.yes)
                            {
                                sb.AddValue("Felt7- Bor med indskoling", "0" + this.separator);
                            }
                            else
                            {
                                sb.AddValue("Felt7- Bor med indskoling", "0" + this.separator);
                            }
                        }
                    }
                }
            }
            if (child.LivingWithBothParentsPostSchool == choices.yes)
            {
                sb.AddValue("Felt7- Bor med udskoling", "1" + this.separator);
            }
            else
            {
                if (child.LivingWithMotherPostSchool == choices.yes)
                {
                    sb.AddValue("Felt7- Bor med udskoling", "2" + this.separator);
                }
                else
                {
                    if (child.LivingWithFatherPostSchool == choices.yes)
                    {
                        sb.AddValue("Felt7- Bor med udskoling", "3" + this.separator);
                    }
                    else
                    {
                        if (child.LivingWithBothParentsPartTimePostSchool == choices.yes)
                        {
                            sb.AddValue("Felt7- Bor med udskoling", "4" + this.separator);
                        }
                        else
                        {
                            if (child.LivingWithOthersPostSchool == choices.yes)
                            {
                                sb.AddValue("Felt7- Bor med udskoling", "0" + this.separator);
                            }
                            else
                            {
                                sb.AddValue("Felt7- Bor med udskoling", "0" + this.separator);
                            }
                        }
                    }
                }
            }
            // Blended-family values use the same four-code call as the single-line form.
            sb.AddValue("Felt 9 - Sammenbragt familie", this.handleChoices(child.ChildOfDifferentMarriageZero, "1", "0", "0", "0"));
            sb.AddValue("Felt 10 - Sammenbragt familie", this.handleChoices(child.ChildOfDifferentMarriageFive, "1", "0", "0", "0"));
            sb.AddValue("Felt 11 - Sammenbragt familie", this.handleChoices(child.ChildOfDifferentMarriagePreSchool, "1", "0", "0", "0"));
            sb.AddValue("Felt 12 - Sammenbragt familie", this.handleChoices(child.ChildOfDifferentMarriagePostSchool, "1", "0", "0", "0"));
            // Custody values follow the same mother/father rule as the single-line form, under the
            // Felt 13 to 15 labels.
            if (child.AuthorityMotherZero == true && child.AuthorityFatherZero == false)
            {
                sb.AddValue("Felt 13 - Forældremydighed 0-1", "1" + this.separator);
            }
            else
            {
                if (child.AuthorityFatherZero == true && child.AuthorityMotherZero == false)
                {
                    sb.AddValue("Felt 13 - Forældremydighed 0-1", "2" + this.separator);
                }
                else
                {
                    if (child.AuthorityMotherZero == true && child.AuthorityFatherZero == true)
                    {
                        sb.AddValue("Felt 13 - Forældremydighed 0-1", "3" + this.separator);
                    }
                    else
                    {
                        if (child.AuthorityMotherZero == false && child.AuthorityFatherZero == false)
                        {
                            sb.AddValue("Felt 13 - Forældremydighed 0-1", "0" + this.separator);
                        }
                        else
                        {
                            sb.AddValue("Felt 13 - Forældremydighed 0-1", "0" + this.separator);
                        }
                    }
                }
            }
            if (child.AuthorityMotherFive == true && child.AuthorityFatherFive == false)
            {
                sb.AddValue("Felt 14 - Forældremydighed 1-5", "1" + this.separator);
            }
            else
            {
                if (child.AuthorityFatherFive == true && child.AuthorityMotherFive == false)
                {
                    sb.AddValue("Felt 14 - Forældremydighed 1-5", "2" + this.separator);
                }
                else
                {
                    if (child.AuthorityMotherFive == true && child.AuthorityFatherFive == true)
                    {
                        sb.AddValue("Felt 14 - Forældremydighed 1-5", "3" + this.separator);
                    }
                    else
                    {
                        if (child.AuthorityMotherFive == false && child.AuthorityFatherFive == false)
                        {
                            sb.AddValue("Felt 14 - Forældremydighed 1-5", "0" + this.separator);
                        }
                        else
                        {
                            sb.AddValue("Felt 14 - Forældremydighed 1-5", "0" + this.separator);
                        }
                    }
                }
            }
            if (child.AuthorityMotherPreSchool == true && child.AuthorityFatherPreSchool == false)
            {
                sb.AddValue("Felt 15 - Forældremydighed indskoling", "1" + this.separator);
            }
            else
            {
                if (child.AuthorityFatherPreSchool == true && child.AuthorityMotherPreSchool == false)
                {
                    sb.AddValue("Felt 15 - Forældremydighed indskoling", "2" + this.separator);
                }
                else
                {
                    if (child.AuthorityMotherPreSchool == true && child.AuthorityFatherPreSchool == true)
                    {
                        sb.AddValue("Felt 15 - Forældremydighed indskoling", "3" + this.separator);
                    }
                    else
                    {
                        if (child.AuthorityMotherPreSchool == false && child.AuthorityFatherPreSchool == false)
                        {
                            sb.AddValue("Felt 15 - Forældremydighed indskoling", "0" + this.separator);
                        }
                        else
                        {
                            sb.AddValue("Felt 15 - Forældremydighed indskoling", "0" + this.separator);
                        }
                    }
                }
            }
            return sb;
        }
        /// <summary>
        /// Returns:
        /// <br> - CNoSpecificEffort: Plejebarn 
        /// <br> - CNoSpecificEffort: Adoptionsbarn bio eller foster
        /// <br> - amount of years til adoption of child
        /// <br> - amount of months til adoption of child
        /// </summary>
        public string genBefrugtningPlejebarnAdoption(ChildObject c)
        {
            // Writes four fields: foster child, adopted child, and the age at adoption as years
            // and months. The details record is read without a check, so it must exist.
            ChildDetailsObject child =
                (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            StringBuilder end = new StringBuilder("");

            // Both flags use the codes 1, 0, 0 with handleBooleanNullable, so only one outcome
            // gives 1. This differs from the 1, 2, 0 codes used in the health section.
            end.Append(this.handleBooleanNullable(child.FosterChild, "1", "0", "0"));
            end.Append(this.handleBooleanNullable(child.AdoptedChild, "1", "0", "0"));
            // Years and months are separate fields, each with 99 as the unknown code and a length
            // argument of 2.
            end.Append(this.handleIntNullableValue(child.AdoptedAgeYears, "99", 2));
            end.Append(this.handleIntNullableValue(child.AdoptedAgeMonths, "99", 2));
            return end.ToString();
        }

        public CsvRowData genBefrugtningPlejebarnAdoptionCsv(ChildObject c)
        {
            ChildDetailsObject child =
                (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            CsvRowData sb = new CsvRowData();

            sb.AddValue("Felt 19 - Plejebarn", this.handleBooleanNullable(child.FosterChild, "1", "0", "0"));
            sb.AddValue("Felt 20 - Adoptivbarn", this.handleBooleanNullable(child.AdoptedChild, "1", "0", "0"));
            sb.AddValue("Felt 21 - Alder ved adoption", this.handleIntNullableValue(child.AdoptedAgeYears, "99", 2));
            sb.AddValue("Felt 22 - Alder ved adoption", this.handleIntNullableValue(child.AdoptedAgeMonths, "99", 2));

            return sb;
        }

        /// <summary>
        /// Returns: 
        /// <br> - hasProblematicConditionsOfParenthood: Problematiske forudsaetninger for foraeldreskabet
        /// </summary>
        public string genForaeldreskab(ChildObject c)
        {
            ChildDetailsObject child =
                (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            StringBuilder end = new StringBuilder("");

            // One field for problematic conditions of parenthood, with the codes 1, 2, 0, 0.
            end.Append(this.handleChoices(child.HasProblematicConditionsOfParenthood, "1", "2", "0", "0"));
            return end.ToString();
        }

        public CsvRowData genForaeldreskabCsv(ChildObject c)
        {
            ChildDetailsObject child =
                (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            CsvRowData sb = new CsvRowData();

            // child?. lets a missing record reach handleChoices as null, with the same codes as
            // the single-line form.
            sb.AddValue("Problematiske forudsaetninger for foraeldreskabet", this.handleChoices(child?.HasProblematicConditionsOfParenthood, "1", "2", "0", "0"));

            return sb;
        }
        
        /// <summary>
        /// Returns
        /// <br> - healthRiskInHousing: Sundhedsrisici i boligen (Ja/ Nej eller ukendt)
        /// </summary>
        public string genBolig(ChildObject c)
        {
            StringBuilder end = new StringBuilder("");
            ChildDetailsObject child =
                (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());

            // One field for health risks in the home, with the same four codes as genTolk.
            end.Append(this.handleChoices(child.HealthRiskInHousing, "1", "2", "0", "0"));
            return end.ToString();
        }

        public CsvRowData genBoligCsv(ChildObject c)
        {
            CsvRowData sb = new CsvRowData();
            ChildDetailsObject child =
                (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());

            sb.AddValue("Sundhedsrisici i boligen", this.handleChoices(child?.HealthRiskInHousing, "1", "2", "0", "0"));
            return sb;
        }

        /// <summary>
        /// Returns:
        /// <br> - Network zero: Are the mother or the father critically ill?
        /// <br> - Network  five: Has the child been seriously looked after for more than 4 weeks?
        /// <br> - Network preschool: Has the child been looked after by its grandparents every day?
        /// <br> - Network postschool: Has the child lost one or both parents?        
        /// </summary>
        public string genNetvaerk(ChildObject c)
        {
            ChildDetailsObject child =
                (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            StringBuilder end = new StringBuilder("");

            // This section checks that the details record exists. Without it, four 0 fields are
            // written, the same count as the four band fields above, each of which uses the codes
            // 1, 2, 3, 0.
            if (child != null)
            {
                end.Append(this.handleChoices(child.NetworkZero, "1", "2", "3", "0"));
                end.Append(this.handleChoices(child.NetworkFive, "1", "2", "3", "0"));
                end.Append(this.handleChoices(child.NetworkPreSchool, "1", "2", "3", "0"));
                end.Append(this.handleChoices(child.NetworkPostSchool, "1", "2", "3", "0"));
            }
            else
            {
                end.Append("0" + this.separator +
                            "0" + this.separator +
                            "0" + this.separator +
                            "0" + this.separator);
            }
            return end.ToString();
        }

        public CsvRowData genNetvaerkCsv(ChildObject c)
        {
            ChildDetailsObject child =
                (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            CsvRowData cd = new CsvRowData();

            // Each band gets its own label, and a missing record passes null with the same codes.
            cd.AddValue("Network 0", this.handleChoices(child?.NetworkZero, "1", "2", "3", "0"));
            cd.AddValue("Network 5", this.handleChoices(child?.NetworkFive, "1", "2", "3", "0"));
            cd.AddValue("Network pre", this.handleChoices(child?.NetworkPreSchool, "1", "2", "3", "0"));
            cd.AddValue("Network post", this.handleChoices(child?.NetworkPostSchool, "1", "2", "3", "0"));
            return cd;
        }


        /// <summary>
        /// Returns:
        /// <br> - Parental leave Mother
        /// <br> - Parental leave Father
        /// </summary>
        public string genOrlov(ChildObject c)
        {
            ChildDetailsObject child =
                (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            StringBuilder end = new StringBuilder("");

            // Two fields, mother then father parental leave, with 99 when unknown. No length
            // argument is passed here, unlike the two-digit child numbers.
            end.Append(this.handleIntNullableValue(child.ParentalLeaveMother, "99"));
            end.Append(this.handleIntNullableValue(child.ParentalLeaveFather, "99"));
            return end.ToString();
        }

        public CsvRowData genOrlovCsv(ChildObject c)
        {
            ChildDetailsObject child =
                (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            CsvRowData result = new CsvRowData();

            // Same two values as genOrlov, labelled as weeks. The record is read without a null
            // check.
            result.AddValue("Felt 23 - Mor, orlov, uger", this.handleIntNullableValue(child.ParentalLeaveMother, "99"));
            result.AddValue("Felt 24 - Far, orlov, uger", this.handleIntNullableValue(child.ParentalLeaveFather, "99"));
            return result;
        }

        /// <summary>
        /// Returns mors skolegang
        /// </summary>
        public string genMorSkolegangErhverv(ParentObject mother)
        {
            // Both wrappers delegate to genParentSkolegangErhverv with the chosen parent.
            return this.genParentSkolegangErhverv(mother);
        }

        /// <summary>
        /// Returns fars skolegang
        /// </summary>
        public string genFarSkolegangErhverv(ParentObject father)
        {
            return this.genParentSkolegangErhverv(father);
        }

        /// <summary>
        /// Returns Employed status of both for
        /// <br> - From childs birth
        /// <br> - After 1st birthday 
        /// <br> - After 5th birthday 
        /// </summary>
        public string genParentErhverv(ChildObject c)
        {
            ChildDetailsObject child =
                (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            string end = "";
            // Eight fields, mother before father in each of four bands: Zero, Five, PreSchool and
            // PostSchool, each with the codes 1, 2, 3, 0.
            if (child != null)
            {
                end += this.handleChoices(child.EmploymentStatusMotherZero, "1", "2", "3", "0"); // Beskælftigelse fra barnects fødsel: Mor
                end += this.handleChoices(child.EmploymentStatusFatherZero, "1", "2", "3", "0"); // Beskælftigelse fra barnects fødsel: Far 
                end += this.handleChoices(child.EmploymentStatusMotherFive, "1", "2", "3", "0"); // Beskælftigelse år efter barnets fødsel: Mor
                end += this.handleChoices(child.EmploymentStatusFatherFive, "1", "2", "3", "0"); // Beskælftigelse år efter barnets fødsel: Far
                end += this.handleChoices(child.EmploymentStatusMotherPreSchool, "1", "2", "3", "0"); // Beskælftigelse efter 5 år: Mor 
                end += this.handleChoices(child.EmploymentStatusFatherPreSchool, "1", "2", "3", "0"); //Beskælftigelse efter 5 år: Far 
                end += this.handleChoices(child.EmploymentStatusMotherPostSchool, "1", "2", "3", "0");//Beskælftigelse når barnet forlader skolen: Mor
                end += this.handleChoices(child.EmploymentStatusFatherPostSchool, "1", "2", "3", "0");//Beskælftigelse når barnet forlader skolen: : Far 
            }
            else
            {
                // generateFalse gets 8, the number of handleChoices calls in the branch above, so
                // a missing details record keeps the section's field count.
                end = this.generateFalse(8);
            }
            return end;
        }

        public CsvRowData genParentErhvervCsv(ChildObject c)
        {
            ChildDetailsObject child =
                (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            CsvRowData csv = new CsvRowData();
            // child?. passes null for a missing record, so the CSV form needs no generateFalse
            // branch, and the Felt 25 to 32 labels keep the mother/father order.
            csv.AddValue("Felt 25 - Mor arbejde 0-1", this.handleChoices(child?.EmploymentStatusMotherZero, "1", "2", "3", "0")); // Beskælftigelse fra barnects fødsel: Mor
            csv.AddValue("Felt 26 - Far arbejde 0-1", this.handleChoices(child?.EmploymentStatusFatherZero, "1", "2", "3", "0")); // Beskælftigelse fra barnects fødsel: Far 
            csv.AddValue("Felt 27 - Mor arbejde 1-5", this.handleChoices(child?.EmploymentStatusMotherFive, "1", "2", "3", "0")); // Beskælftigelse år efter barnets fødsel: Mor
            csv.AddValue("Felt 28 - Far arbejde 1-5", this.handleChoices(child?.EmploymentStatusFatherFive, "1", "2", "3", "0")); // Beskælftigelse år efter barnets fødsel: Far
            csv.AddValue("Felt 29 - Mor arbejde indskoling", this.handleChoices(child?.EmploymentStatusMotherPreSchool, "1", "2", "3", "0")); // Beskælftigelse efter 5 år: Mor 
            csv.AddValue("Felt 30 - Far arbejde indskoling", this.handleChoices(child?.EmploymentStatusFatherPreSchool, "1", "2", "3", "0")); //Beskælftigelse efter 5 år: Far 
            csv.AddValue("Felt 31 - Mor arbejde udskoling", this.handleChoices(child?.EmploymentStatusMotherPostSchool, "1", "2", "3", "0"));//Beskælftigelse når barnet forlader skolen: Mor
            csv.AddValue("Felt 32 - Far arbejde udskoling", this.handleChoices(child?.EmploymentStatusFatherPostSchool, "1", "2", "3", "0"));//Beskælftigelse når barnet forlader skolen: : Far 

            return csv;
        }

        /// <summary>
        /// Returns mor eller far: 10. klasse eller lavere, gymnasial uddannelse
        /// </summary>
        public string genParentSkolegangErhverv(ParentObject parent)
        {
            // Two fields, 10th grade or lower and then upper secondary school, each with the codes
            // 1, 2, 0, 0.
            string end = "";
            if (parent != null)
            {
                end += this.handleChoices(parent.education10gradeOrLower, "1", "2", "0", "0");
                end += this.handleChoices(parent.educationUpperSecondarySchool, "1", "2", "0", "0");
            }
            else
            {
                // The fallback writes two fields, like the branch above.
                end = "0" + this.separator + "0" + this.separator;
            }

            return end;
        }

        /// <summary>        
        /// Returns:
        /// <br> - Passive smoking at childs birth 		
        /// <br> - Passive smoking 0-5 years
        /// <br> - Passive smoking 5 years to entering preschool
        /// <br> - Passive smoking 5 years when leaving preschool
        /// <br> - RiskFactorAlcoholAbuseMotherZero
        /// <br> - RiskFactorAlcoholAbuseMotherFive
        /// <br> - RiskFactorAlcoholAbuseMotherPreSchool
        /// <br> - RiskFactorAlcoholAbuseFatherZero
        /// <br> - RiskFactorAlcoholAbuseFatherFive
        /// <br> - RiskFactorAlcoholAbuseFatherPreSchool
        /// <br> - RiskFactorOtherAbuseMotherZero
        /// <br> - RiskFactorOtherAbuseMotherFive
        /// <br> - RiskFactorOtherAbuseMotherPreSchool
        /// <br> - RiskFactorOtherAbuseFatherZero
        /// <br> - RiskFactorOtherAbuseFatherFive
        /// <br> - RiskFactorOtherAbuseFatherPreSchool
        /// </summary>
        public string genRisikofaktorer(ChildObject c)
        {
            // Sixteen fields: passive smoking in four bands, then alcohol abuse and other abuse
            // for mother and father in three bands each (Zero, Five, PreSchool). The details
            // record is read without a null check.
            ChildDetailsObject child =
                (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            StringBuilder end = new StringBuilder("");

            end.Append(this.handleChoices(child.RiskFactorPassiveSmokingZero, "1", "2", "3", "0"));
            end.Append(this.handleChoices(child.RiskFactorPassiveSmokingFive, "1", "2", "3", "0"));
            end.Append(this.handleChoices(child.RiskFactorPassiveSmokingPreSchool, "1", "2", "3", "0"));
            end.Append(this.handleChoices(child.RiskFactorPassiveSmokingPostSchool, "1", "2", "3", "0"));
            // Alcohol fields run mother Zero, Five, PreSchool and then father in the same order;
            // the other-abuse block below repeats that order.
            end.Append(this.handleChoices(child.RiskFactorAlcoholAbuseMotherZero, "1", "2", "3", "0"));
            end.Append(this.handleChoices(child.RiskFactorAlcoholAbuseMotherFive, "1", "2", "3", "0"));
            end.Append(this.handleChoices(child.RiskFactorAlcoholAbuseMotherPreSchool, "1", "2", "3", "0"));
            end.Append(this.handleChoices(child.RiskFactorAlcoholAbuseFatherZero, "1", "2", "3", "0"));
            end.Append(this.handleChoices(child.RiskFactorAlcoholAbuseFatherFive, "1", "2", "3", "0"));
            end.Append(this.handleChoices(child.RiskFactorAlcoholAbuseFatherPreSchool, "1", "2", "3", "0"));
            end.Append(this.handleChoices(child.RiskFactorOtherAbuseMotherZero, "1", "2", "3", "0"));
            end.Append(this.handleChoices(child.RiskFactorOtherAbuseMotherFive, "1", "2", "3", "0"));
            end.Append(this.handleChoices(child.RiskFactorOtherAbuseMotherPreSchool, "1", "2", "3", "0"));
            end.Append(this.handleChoices(child.RiskFactorOtherAbuseFatherZero, "1", "2", "3", "0"));
            end.Append(this.handleChoices(child.RiskFactorOtherAbuseFatherFive, "1", "2", "3", "0"));
            end.Append(this.handleChoices(child.RiskFactorOtherAbuseFatherPreSchool, "1", "2", "3", "0"));
            return end.ToString();
        }

        public CsvRowData genRisikofaktorerCsv(ChildObject c)
        {
            ChildDetailsObject child =
                (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            CsvRowData result = new CsvRowData();

            // Labels and order match the single-line fields one for one, and child?. passes null
            // for a missing record.
            result.AddValue("passiv rygning 0", this.handleChoices(child?.RiskFactorPassiveSmokingZero, "1", "2", "3", "0"));
            result.AddValue("passiv rygning 5", this.handleChoices(child?.RiskFactorPassiveSmokingFive, "1", "2", "3", "0"));
            result.AddValue("passiv rygning pre", this.handleChoices(child?.RiskFactorPassiveSmokingPreSchool, "1", "2", "3", "0"));
            result.AddValue("passiv rygning post", this.handleChoices(child?.RiskFactorPassiveSmokingPostSchool, "1", "2", "3", "0"));

            result.AddValue("mor alkoholindtagelse 0", this.handleChoices(child?.RiskFactorAlcoholAbuseMotherZero, "1", "2", "3", "0"));
            result.AddValue("mor alkoholindtagelse 5", this.handleChoices(child?.RiskFactorAlcoholAbuseMotherFive, "1", "2", "3", "0"));
            result.AddValue("mor alkoholindtagelse pre", this.handleChoices(child?.RiskFactorAlcoholAbuseMotherPreSchool, "1", "2", "3", "0"));
            result.AddValue("far alkoholindtagelse 0", this.handleChoices(child?.RiskFactorAlcoholAbuseFatherZero, "1", "2", "3", "0"));
            result.AddValue("far alkoholindtagelse 5", this.handleChoices(child?.RiskFactorAlcoholAbuseFatherFive, "1", "2", "3", "0"));
            result.AddValue("far alkoholindtagelse pre", this.handleChoices(child?.RiskFactorAlcoholAbuseFatherPreSchool, "1", "2", "3", "0"));

            result.AddValue("mor andet misbrug 0", this.handleChoices(child?.RiskFactorOtherAbuseMotherZero, "1", "2", "3", "0"));
            result.AddValue("mor andet misbrug 5", this.handleChoices(child?.RiskFactorOtherAbuseMotherFive, "1", "2", "3", "0"));
            result.AddValue("mor andet misbrug pre", this.handleChoices(child?.RiskFactorOtherAbuseMotherPreSchool, "1", "2", "3", "0"));
            result.AddValue("far andet misbrug 0", this.handleChoices(child?.RiskFactorOtherAbuseFatherZero, "1", "2", "3", "0"));
            result.AddValue("far andet misbrug 5", this.handleChoices(child?.RiskFactorOtherAbuseFatherFive, "1", "2", "3", "0"));
            result.AddValue("far andet misbrug pre", this.handleChoices(child?.RiskFactorOtherAbuseFatherPreSchool, "1", "2", "3", "0"));

            return result;
        }

        /// <summary>
        /// Returns: 
        /// <br> - DisabilitiesAndMalformationChildZero: Does the child have an illness or a handicap?
        /// <br> - DisabilitiesAndMalformationChildFive
        /// <br> - DisabilitiesAndMalformationChildPreSchool
        /// <br> - DisabilitiesAndMalformationChildPostSchool
        /// <br> - DisabilitiesAndMalformationMotherZero: Does the mother have an illness or a handicap?
        /// <br> - DisabilitiesAndMalformationFatherZero: Does the father have an illness or a handicap?
        /// <br> - DisabilitiesAndMalformationSiblingsZero: Does the siblings have an illness or a handicap?
        /// <br> - AllergiesChildZero: Does the child have allergies?
        /// <br> - AllergiesChildFive
        /// <br> - AllergiesChildPreSchool
        /// <br> - AllergiesChildPostSchool
        /// <br> - AllergiesMotherZero: Does the mother have allergies?
        /// <br> - AllergiesFatherZero: Does the father have allergies?
        /// <br> - AllergiesSiblingsZero: Does the siblings have allergies?
        /// <br> - ChildMedicine: Does the child take medicine regularly?
        /// <br> - HospitalizedMaternityHall? 
        /// <br> - HospitalizedNeonatal
        /// <br> - HospitalizedWithinTwoWeeks
        /// <br> - MedicalExaminationFollowProgramZero: Is the child vaccinated according to plan?
        /// <br> - MedicalExaminationFollowProgramFive
        /// <br> - MedicalExaminationFollowProgramTwelve
        /// <br> - MedicalExaminationsMother8WeeksAfterBirth: Has the mother had a physical examination 8 weeks post partum?
        /// <br> - MedicalExaminationPKU
        /// <br> - MedicalExaminationHearing 
        /// </summary>
        public string genHelbred(JournalSchemaHealthChartDataObject hc)
        {
            string end = "";

            // With hc present, 24 fields are written. Nineteen go through handleBooleanNullable
            // with 1, 2, 0 and five through handleBool with 1, 0.
            if (hc != null)
            {
                end += this.handleBooleanNullable(hc.DisabilitiesAndMalformationChildZero, "1", "2", "0"); //Sygdomme 0-1
                end += this.handleBooleanNullable(hc.DisabilitiesAndMalformationChildFive, "1", "2", "0"); //Sygdomme 1-5
                end += this.handleBooleanNullable(hc.DisabilitiesAndMalformationChildPreSchool, "1", "2", "0"); //Sygdomme indskoling
                end += this.handleBooleanNullable(hc.DisabilitiesAndMalformationChildPostSchool, "1", "2", "0"); //Sygdomme udskoling
                end += this.handleBooleanNullable(hc.DisabilitiesAndMalformationMotherZero, "1", "2", "0");
                end += this.handleBooleanNullable(hc.DisabilitiesAndMalformationFatherZero, "1", "2", "0");
                end += this.handleBooleanNullable(hc.DisabilitiesAndMalformationSiblingsZero, "1", "2", "0");
                end += this.handleBooleanNullable(hc.AllergiesChildZero, "1", "2", "0"); //Allergi 0-1
                end += this.handleBooleanNullable(hc.AllergiesChildFive, "1", "2", "0"); //Allergi 1-5
                end += this.handleBooleanNullable(hc.AllergiesChildPreSchool, "1", "2", "0"); //Allergi indskoling
                end += this.handleBooleanNullable(hc.AllergiesChildPostSchool, "1", "2", "0"); //Allergi udskoling	
                end += this.handleBooleanNullable(hc.AllergiesMotherZero, "1", "2", "0");
                end += this.handleBooleanNullable(hc.AllergiesFatherZero, "1", "2", "0");
                end += this.handleBooleanNullable(hc.AllergiesSiblingsZero, "1", "2", "0");
                end += this.handleBooleanNullable(hc.ChildMedicine, "1", "2", "0");  //Regelmæssigt medicin	
                // The three hospitalisation answers and, further down, the PKU and hearing
                // screenings take only the two codes 1 and 0.
                end += this.handleBool(hc.HospitalizedMaternityHall, "1", "0"); //Indlæggelser
                end += this.handleBool(hc.HospitalizedNeonatal, "1", "0"); //Indlæggelser	
                end += this.handleBool(hc.HospitalizedWithinTwoWeeks, "1", "0"); //Indlæggelser
                end += this.handleBooleanNullable(hc.MedicalExaminationFollowProgramZero, "1", "2", "0"); //Vaccinationer 0-1
                end += this.handleBooleanNullable(hc.MedicalExaminationFollowProgramFive, "1", "2", "0"); //Vaccinationer 1-5 år	
                end += this.handleBooleanNullable(hc.MedicalExaminationFollowProgramTwelve, "1", "2", "0"); //Vaccinationer 12 år
                end += this.handleBooleanNullable(hc.MedicalExaminationsMother8WeeksAfterBirth, "1", "2", "0"); //Mor undersøgelse 8 uger efter fødslen
                end += this.handleBool(hc.MedicalExaminationPKU, "1", "0"); //PKU
                end += this.handleBool(hc.MedicalExaminationHearing, "1", "0"); //Hørescreening
            }
            else
            {
                // generateFalse gets 24, the number of fields written in the branch above.
                end = this.generateFalse(24);
            }

            return end;
        }

        public CsvRowData genHelbredCsv(JournalSchemaHealthChartDataObject hc)
        {
            CsvRowData result = new CsvRowData();

            // hc?. lets a null health chart reach the helpers as null, so the CSV form needs no
            // count-based fallback.
            result.AddValue("sygdomme 0", this.handleBooleanNullable(hc?.DisabilitiesAndMalformationChildZero, "1", "2", "0")); //Sygdomme 0-1
            result.AddValue("sygdomme 5", this.handleBooleanNullable(hc?.DisabilitiesAndMalformationChildFive, "1", "2", "0")); //Sygdomme 1-5
            result.AddValue("sygdomme pre", this.handleBooleanNullable(hc?.DisabilitiesAndMalformationChildPreSchool, "1", "2", "0")); //Sygdomme indskoling
            result.AddValue("sygdomme post", this.handleBooleanNullable(hc?.DisabilitiesAndMalformationChildPostSchool, "1", "2", "0")); //Sygdomme udskoling
            result.AddValue("sygdomme mor", this.handleBooleanNullable(hc?.DisabilitiesAndMalformationMotherZero, "1", "2", "0"));
            result.AddValue("sygdomme far", this.handleBooleanNullable(hc?.DisabilitiesAndMalformationFatherZero, "1", "2", "0"));
            result.AddValue("sygdomme Søskende", this.handleBooleanNullable(hc?.DisabilitiesAndMalformationSiblingsZero, "1", "2", "0"));

            result.AddValue("allergi 0", this.handleBooleanNullable(hc?.AllergiesChildZero, "1", "2", "0")); //Allergi 0-1
            result.AddValue("allergi 5", this.handleBooleanNullable(hc?.AllergiesChildFive, "1", "2", "0")); //Allergi 1-5
            result.AddValue("allergi pre", this.handleBooleanNullable(hc?.AllergiesChildPreSchool, "1", "2", "0")); //Allergi indskoling
            result.AddValue("allergi post", this.handleBooleanNullable(hc?.AllergiesChildPostSchool, "1", "2", "0")); //Allergi udskoling	
            result.AddValue("allergi mor", this.handleBooleanNullable(hc?.AllergiesMotherZero, "1", "2", "0"));
            result.AddValue("allergi far", this.handleBooleanNullable(hc?.AllergiesFatherZero, "1", "2", "0"));
            result.AddValue("allergi Søskende", this.handleBooleanNullable(hc?.AllergiesSiblingsZero, "1", "2", "0"));

            result.AddValue("regelmæssigt medicin", this.handleBooleanNullable(hc?.ChildMedicine, "1", "2", "0"));  //Regelmæssigt medicin	
            // The three hospitalisation answers get ?? false, so a missing chart is passed to
            // handleBool as false.
            result.AddValue("indlæggelser", this.handleBool(hc?.HospitalizedMaternityHall ?? false, "1", "0")); //Indlæggelser
            result.AddValue("indlæggelser", this.handleBool(hc?.HospitalizedNeonatal ?? false, "1", "0")); //Indlæggelser	
            result.AddValue("indlæggelser", this.handleBool(hc?.HospitalizedWithinTwoWeeks ?? false, "1", "0")); //Indlæggelser
            result.AddValue("vaccinationer 0", this.handleBooleanNullable(hc?.MedicalExaminationFollowProgramZero, "1", "2", "0")); //Vaccinationer 0-1
            result.AddValue("vaccinationer 5", this.handleBooleanNullable(hc?.MedicalExaminationFollowProgramFive, "1", "2", "0")); //Vaccinationer 1-5 år	
            result.AddValue("vaccinationer 12", this.handleBooleanNullable(hc?.MedicalExaminationFollowProgramTwelve, "1", "2", "0")); //Vaccinationer 12 år
            result.AddValue("Mor undersøgelse 8 uger", this.handleBooleanNullable(hc?.MedicalExaminationsMother8WeeksAfterBirth, "1", "2", "0")); //Mor undersøgelse 8 uger efter fødslen
            // PKU and hearing are passed as hc?. values directly, without the ?? false used for
            // the hospitalisation answers.
            result.AddValue("PKU", this.handleBool(hc?.MedicalExaminationPKU, "1", "0")); //PKU
            result.AddValue("Hørescreening", this.handleBool(hc?.MedicalExaminationHearing, "1", "0")); //Hørescreening

            return result;
        }

        /// <summary>
        /// Returns:
        /// <br> - Is the mother breastfeeding? 
        /// <br> - Does the mother have experience in doing so?
        /// <br> - Has the mother had the child at her breast during the first 2 hoursafter birth?
        /// <br> - Does the mother have any problems breastfeeding?
        /// <br> - Does the mother take any medicine during the breastfeeding?
        /// <br> - Amount of months to or number of months breastfeed
        /// <br> - Amount of weeks to  or number of weeks breastfed
        /// <br> - Is the child breastfed at 8 months of age?
        /// </summary>
        public string genBarnetsErnaeringOgSpisning(JournalSchemaDietDataObject ds)
        {
            string end = "";

            // Eight fields: five yes/no answers coded 1 or 2, months and weeks of MME with 99 as
            // unknown, and breastfeeding at eight months with 0 as fallback.
            if (ds != null)
            {
                // handleIntBoolean gets the codes 1 and 2 here, while the CSV form also passes 0
                // as a third code.
                end += this.handleIntBoolean(ds.MotherWantsToBreastFeed, "1", "2");
                end += this.handleIntBoolean(ds.ExperienceWithBreastFeeding, "1", "2");
                end += this.handleIntBoolean(ds.PutToBreastWithingTwoHours, "1", "2");
                end += this.handleIntBoolean(ds.DifficultiesWithBreastfeeding, "1", "2");
                end += this.handleIntBoolean(ds.MMEDuringHospitilzation, "1", "2");
                end += this.handleIntNullableValue(ds.MMEMonths, "99");
                end += this.handleIntNullableValue(ds.MMEWeeks, "99");
                end += this.handleNullableBoolean(ds.BreastfeedingAt8Months , "0");
            }
            else
            {
                // The fallback keeps the eight positions: five 0 fields, two 99 fields for the
                // duration values and a final 0.
                end = "0" + this.separator +
                        "0" + this.separator +
                        "0" + this.separator +
                        "0" + this.separator +
                        "0" + this.separator +
                        "99" + this.separator +
                        "99" + this.separator +
                        "0" + this.separator;
            }
            return end;
        }

        public CsvRowData genBarnetsErnaeringOgSpisningCsv(JournalSchemaDietDataObject ds)
        {
            CsvRowData result = new CsvRowData();
            // ds?. passes null for a missing diet record, and the extra 0 code goes with it.
            result.AddValue("OEnsker mor at amme", this.handleIntBoolean(ds?.MotherWantsToBreastFeed, "1", "2", "0"));
            result.AddValue("Erfaring og viden om amning", this.handleIntBoolean(ds?.ExperienceWithBreastFeeding, "1", "2", "0"));
            result.AddValue("Blev barnet lagt", this.handleIntBoolean(ds?.PutToBreastWithingTwoHours, "1", "2", "0"));
            result.AddValue("vanskeligheder", this.handleIntBoolean(ds?.DifficultiesWithBreastfeeding, "1", "2", "0"));
            result.AddValue("Tilsked af MME under indlaeggelse", this.handleIntBoolean(ds?.MMEDuringHospitilzation, "1", "2", "0"));
            // With no diet record, ?? supplies a NullableInt32 of 99, the same value as the
            // fallback code, so the helper receives 99 either way.
            result.AddValue("Aar eller maaneder", this.handleIntNullableValue(ds?.MMEMonths ?? (NullableInt32)99, "99"));
            result.AddValue("Maaneder eller uger", this.handleIntNullableValue(ds?.MMEWeeks ?? (NullableInt32)99, "99"));
            result.AddValue("Ammes delvist v. 8 måneder", this.handleNullableBoolean(ds?.BreastfeedingAt8Months, "0"));

            return result;
        }

        /// <summary>
        /// Returns: 
        /// <br> - Vitamins: Tilskud af vitaminer (D, A, C)
        /// <br> - Iron: Taget jern
        /// </summary>
        public string genVitaminerOgJern(JournalSchemaDietDataObject ds)
        {
            string end = "";

            // Two fields, vitamins and then iron. Only a stored value of exactly 1 gives 1, while
            // 0, 2 or any other value gives 0.
            if (ds != null)
            {
                if (ds.Vitamins == 1)
                {
                    end += "1";
                }
                else
                {
                    end += "0";
                }
                end += this.separator;

                if (ds.Iron == 1)
                {
                    end += "1";
                }
                else
                {
                    end += "0";
                }
                end += this.separator;
            }
            else
            {
                // A missing diet record gives two 0 fields.
                end = "0" + this.separator +
                        "0" + this.separator;
            }
            return end;
        }

        public CsvRowData genVitaminerOgJernCsv(JournalSchemaDietDataObject ds)
        {
            CsvRowData result = new CsvRowData();

            // With a null ds, ds?.Vitamins == 1 compares null with 1 and is false, so both columns
            // become 0, as in the single-line fallback.
            result.AddValue("Vitaminer", ds?.Vitamins == 1 ? "1" : "0");
            result.AddValue("Jern ifoelge Sundhedsstyrelsen", ds?.Iron == 1 ? "1" : "0");

            return result;
        }

        /// <summary>
        /// Returns: 
        /// <br> - Medical examinations at a general practitioner 1 week post partum
        /// <br> - Medical examinations at a general practitioner 5 weeks post partum
        /// <br> - Medical examinations at a general practitioner 5 months post partum
        /// <br> - Medical examinations at a general practitioner 12 months post partum
        /// <br> - Medical examinations at a general practitioner 2 years post partum
        /// <br> - Medical examinations at a general practitioner 3 years post partum
        /// <br> - Medical examinations at a general practitioner 4 years post partum
        /// <br> - Medical examinations at a general practitioner 5 years post partum
        /// <br> - Mother medical examinations 8 weeks post partum
        /// </summary>
        public string genHelbredsundersoegelserHosPraktiserendeLaege(JournalSchemaHealthChartDataObject hc)
        {
            StringBuilder end = new StringBuilder("");

            // Nine fields: eight examinations at the general practitioner, from one week to five
            // years, then the mother's examination eight weeks after birth, all with the codes 1,
            // 2, 0.
            if (hc != null)
            {
                end.Append(this.handleBooleanNullable(hc.MedicalExaminations1week, "1", "2", "0"));
                end.Append(this.handleBooleanNullable(hc.MedicalExaminations5weeks, "1", "2", "0"));
                end.Append(this.handleBooleanNullable(hc.MedicalExaminations5months, "1", "2", "0"));
                end.Append(this.handleBooleanNullable(hc.MedicalExaminations12months, "1", "2", "0"));
                end.Append(this.handleBooleanNullable(hc.MedicalExaminations2years, "1", "2", "0"));
                end.Append(this.handleBooleanNullable(hc.MedicalExaminations3years, "1", "2", "0"));
                end.Append(this.handleBooleanNullable(hc.MedicalExaminations4years, "1", "2", "0"));
                end.Append(this.handleBooleanNullable(hc.MedicalExaminations5years, "1", "2", "0"));
                end.Append(this.handleBooleanNullable(hc.MedicalExaminationsMother8WeeksAfterBirth, "1", "2", "0"));
            }
            else
            {
                // A null hc gives nine 0 fields, one for each field in the filled branch.
                end.Append("0" + this.separator);
                end.Append("0" + this.separator);
                end.Append("0" + this.separator);
                end.Append("0" + this.separator);
                end.Append("0" + this.separator);
                end.Append("0" + this.separator);
                end.Append("0" + this.separator);
                end.Append("0" + this.separator);
                end.Append("0" + this.separator);
            }
            return end.ToString();
        }

        /// <summary>
        /// returns childs vaccionationer {#, date #.....}
        /// </summary>
        public string genVaccinationer(JournalSchemaHealthChartDataObject hs)
        {
            StringBuilder end = new StringBuilder("");
            // Vaccinations1 to Vaccinations6 give six fields, followed by a flag for other
            // vaccinations, a flag for reactions and four reaction visit dates.
            if (hs != null)
            {
                end.Append(this.handleBooleanNullable(hs.Vaccinations1, "1", "2", "0"));
                end.Append(this.handleBooleanNullable(hs.Vaccinations2, "1", "2", "0"));
                end.Append(this.handleBooleanNullable(hs.Vaccinations3, "1", "2", "0"));
                end.Append(this.handleBooleanNullable(hs.Vaccinations4, "1", "2", "0"));
                end.Append(this.handleBooleanNullable(hs.Vaccinations5, "1", "2", "0"));
                end.Append(this.handleBooleanNullable(hs.Vaccinations6, "1", "2", "0"));
                // The others flag is 1 when VaccinationsOthers has at least two characters. A
                // null, empty or one-character text gives 0. genVaccinationerNoter applies the
                // same two-character test to decide whether to write the text.
                if (hs.VaccinationsOthers != null)
                {
                    if (hs.VaccinationsOthers.Length >= 2)
                    {
                        end.Append("1");
                    }
                    else
                    {
                        end.Append("0");
                    }
                }
                else
                {
                    end.Append("0");
                }
                end.Append(this.separator);

                // The reactions flag is 0 only when all four visit-chart dates are null. Any
                // single date that is present gives 1.
                if (hs.VaccinationsReactionsVisitChartDate1.IsNull &
                    hs.VaccinationsReactionsVisitChartDate2.IsNull &
                    hs.VaccinationsReactionsVisitChartDate3.IsNull &
                    hs.VaccinationsReactionsVisitChartDate4.IsNull)
                {
                    end.Append("0");
                }
                else
                {
                    end.Append("1");
                }
                end.Append(";");

                //dates
                end.Append(this.handleDateTimeNullable(hs.VaccinationsReactionsVisitChartDate1, ""));
                end.Append(this.handleDateTimeNullable(hs.VaccinationsReactionsVisitChartDate2, ""));
                end.Append(this.handleDateTimeNullable(hs.VaccinationsReactionsVisitChartDate3, ""));
                end.Append(this.handleDateTimeNullable(hs.VaccinationsReactionsVisitChartDate4, ""));
            }
            else
            {
                // The fallback writes eight 0 fields and then four empty ones.
                end.Append("0" + this.separator);
                end.Append("0" + this.separator);
                end.Append("0" + this.separator);
                end.Append("0" + this.separator);
                end.Append("0" + this.separator);
                end.Append("0" + this.separator);
                end.Append("0" + this.separator);
                end.Append("0" + this.separator);

                end.Append(this.separator);
                end.Append(this.separator);
                end.Append(this.separator);
                end.Append(this.separator);
            }
            return end.ToString();
        }

        /// <summary>
        /// Returns a string with all referals of the child {#, Alder #, Angivet ved tid #..}
        /// </summary>
        public string genHenvisninger(ChildObject c, ArrayList aktiviteter)
        {
            StringBuilder end = new StringBuilder("");
            ActivityObject tmpAct;
            ArrayList al = new ArrayList();
            // Referral data comes from activities whose BookingTypeId is one of three booking
            // types. A non-null child without a CPR gets the blank pattern, because the age fields
            // need the birth date taken from the CPR.
            if (c != null & aktiviteter != null)
            {
                if (c.Cpr != null)
                {
                    // Matching activities are kept in list order, so slot 0 holds the first match
                    // in the list, not necessarily the earliest by date.
                    foreach (ActivityObject activity in aktiviteter)
                    {
                        switch (activity.BookingTypeId)
                        {
                            case (int)ActivityObject.enumBooking.MedicinalBooking_22Month_Physician:
                                al.Add(activity);
                                break;
                            case (int)ActivityObject.enumBooking.Bookingtype_3Year_PediatricResume:
                                al.Add(activity);
                                break;
                            case (int)ActivityObject.enumBooking.MedicinalBooking_4Year_Physician:
                                al.Add(activity);
                                break;
                        }
                    }
                    // Each slot reads al by index, and the ArrayList indexer throws
                    // ArgumentOutOfRangeException for a missing index, which is written as blanks.
                    // With two matches, slots 0 and 1 hold ages, slot 2 gets two separators, slot
                    // 3 writes 0 and 000000, and slots 4 and 5 are empty.
                    try
                    {
                        tmpAct = (ActivityObject)al[0];
                        //checks if the child has had the referal done, checks age
                        end.Append(this.alder(AgeCalculator.CprToDate(c.Cpr), tmpAct.StartTime) + this.separator);
                    }
                    catch (ArgumentOutOfRangeException) { end.Append(this.separator); end.Append(this.separator); }
                    try
                    {
                        tmpAct = (ActivityObject)al[1];
                        //checks if the child has had the referal done, checks age
                        end.Append(this.alder(AgeCalculator.CprToDate(c.Cpr), tmpAct.StartTime) + this.separator);
                    }
                    catch (ArgumentOutOfRangeException) { end.Append(this.separator); end.Append(this.separator); }
                    try
                    {
                        tmpAct = (ActivityObject)al[2];
                        //checks if the child has had the referal done, checks age
                        end.Append(this.alder(AgeCalculator.CprToDate(c.Cpr), tmpAct.StartTime) + this.separator);
                    }
                    catch (ArgumentOutOfRangeException) { end.Append(this.separator); end.Append(this.separator); }
                    // Slot 3 is different: a present activity writes 1 and its start date as
                    // two-digit day, month and year (ddMMyy). A missing activity writes 0 and
                    // 000000.
                    try
                    {
                        tmpAct = (ActivityObject)al[3];
                        end.Append("1" + this.separator);
                        end.Append(tmpAct.StartTime.ToString("ddMMyy") + this.separator);
                    }
                    catch (ArgumentOutOfRangeException) { end.Append("0" + this.separator); end.Append("000000" + this.separator); }
                    // Slots 4 and 5 write only the start date, or an empty field when there is no
                    // activity.
                    try
                    {
                        tmpAct = (ActivityObject)al[4];
                        end.Append(tmpAct.StartTime.ToString("ddMMyy") + this.separator);
                    }
                    catch (ArgumentOutOfRangeException) { end.Append(this.separator); }
                    try
                    {
                        tmpAct = (ActivityObject)al[5];
                        end.Append(tmpAct.StartTime.ToString("ddMMyy") + this.separator);
                    }
                    catch (ArgumentOutOfRangeException) { end.Append(this.separator); }
                }
                else
                {
                    // A child without a CPR, like a null child or list below, gets six empty
                    // fields, one 0 and three more empty fields.
                    end.Append(this.separator);
                    end.Append(this.separator);
                    end.Append(this.separator);
                    end.Append(this.separator);
                    end.Append(this.separator);
                    end.Append(this.separator);
                    end.Append("0" + this.separator);
                    end.Append(this.separator);
                    end.Append(this.separator);
                    end.Append(this.separator);
                }
            }
            else
            {
                end.Append(this.separator);
                end.Append(this.separator);
                end.Append(this.separator);
                end.Append(this.separator);
                end.Append(this.separator);
                end.Append(this.separator);
                end.Append("0" + this.separator);
                end.Append(this.separator);
                end.Append(this.separator);
                end.Append(this.separator);
            }
            return end.ToString();
        }

        /// <summary>
        /// Returns all child hospitalizations {String Indlaeggelser med diagnose, Indlaeggelse # datoen}
        /// </summary>
        public string genIndlaeggelserAfBarnet(JournalSchemaHealthChartDataObject hs)
        {
            StringBuilder end = new StringBuilder("");
            JournalSchemaHealthChartDataObject.HospitalisationWrapper tmp =
                null;
            // Reads the hospitalisations at indexes 3, 4 and 5, the fourth to sixth entries. The
            // first of these writes a 1 flag and a date, the others only a date.
            // genIndlaeggelserAfBarnetNoter covers the diagnoses at indexes 0 to 2.
            if (hs != null)
            {
                try
                {
                    tmp =
                        (JournalSchemaHealthChartDataObject.
                            HospitalisationWrapper)hs.Hospitalisations[3];
                    end.Append("1" + this.separator);
                    end.Append(tmp.HospitalisationDate.ToString("ddMMyy") + this.separator);
                }
                catch (ArgumentOutOfRangeException)
                {
                    // With fewer than four entries, the flag is 0 and the date field is empty.
                    end.Append("0" + this.separator);
                    end.Append(this.separator);
                }

                try
                {
                    tmp =
                        (JournalSchemaHealthChartDataObject.
                            HospitalisationWrapper)hs.Hospitalisations[4];
                    end.Append(tmp.HospitalisationDate.ToString("ddMMyy") + this.separator);
                }
                catch (ArgumentOutOfRangeException) { end.Append(this.separator); }

                try
                {
                    tmp =
                        (JournalSchemaHealthChartDataObject.
                            HospitalisationWrapper)hs.Hospitalisations[5];
                    end.Append(tmp.HospitalisationDate.ToString("ddMMyy") + this.separator);
                }
                catch (ArgumentOutOfRangeException) { end.Append(this.separator); }
            }
            else
            {
                // The fallback writes four fields, like the filled branch.
                end.Append("0" + this.separator + this.separator + this.separator + this.separator);
            }
            return end.ToString();
        }

        /// <summary>
        /// Returns permission to forward to the joint database and to other municipalities
        /// </summary>
        public string genDatabaseOgVideresendelse(ChildObject c)
        {
            ChildDetailsObject child = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            // Two fields. The joint database permission passes the codes in the order 0, 1, 0,
            // unlike the 1, 2, 0 order used for the health fields. The municipality permission
            // uses 1, 2, 0, 0. c must be non-null for the lookup.
            return
                ""
                + this.handleBooleanNullable(child.PermissionToForwardToJointDatabase, "0", "1", "0")
                + this.handleChoices(child.PermissionToForwardToOtherMunicipal, "1", "2", "0", "0");
        }

        /// <summary>
        /// Returns four empty fields for ethnicity other than danish
        /// </summary>
        public string genAndenEtnicitetEndDansk(ChildObject c, ParentObject mother, ParentObject father)
        {
            // Each branch appends one separator per field, four in total on every path, so the
            // result does not depend on the arguments.
            string end = "";
            if (c != null)
            {
                if (mother != null)
                {
                    end += this.separator;
                }
                else
                {
                    end += this.separator;
                }
                if (father != null)
                {
                    end += this.separator;
                }
                else
                {
                    end += this.separator;
                }
                end += this.separator;
                end += this.separator;
            }
            else
            {
                end += this.separator;
                end += this.separator;
                end += this.separator;
                end += this.separator;
            }
            return end;
        }

        /// <summary>
        /// Returns notes on illness of mother, father and siblings
        /// </summary>
        public string genSygdommeOgHandicapIFamilienNoter(ChildObject c)
        {
            // The lookup reads c.ChildId, so c must be non-null, and the details record must
            // exist, since it is read inside the c branch.
            ChildDetailsObject child = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            string end = "";
            if (c != null)
            {
                // Three note fields: mother, father, siblings. A description is written only when
                // the matching Disease answer is yes, and otherwise the field stays empty. The
                // mother's text goes through handleString with ':'. In the father's and siblings'
                // texts every ';' is replaced by ':', and a null text adds nothing.
                if (child.DiseaseMother == choices.yes)
                {
                    end += this.handleString(child.DiseaseMotherDescription, ":");
                }
                end += this.separator;
                if (child.DiseaseFather == choices.yes)
                {
                    end += child.DiseaseFatherDescription?.Replace(";", ":");
                }
                end += this.separator;
                if (child.DiseaseSiblings == choices.yes)
                {
                    end += child.DiseaseSiblingsDescription?.Replace(";", ":");
                }
                end += this.separator;
            }
            else
            {
                end += this.separator;
                end += this.separator;
                end += this.separator;
            }
            return end;
        }

        /// <summary>
        /// Returns the reason for the child's illness or handicap at age 0-1
        /// </summary>
        public string genHandicapOgMisdannelserHosBarnetNoter(JournalSchemaHealthChartDataObject hs)
        {
            string end = "";
            if (hs != null)
            {
                // The reason is written only when DisabilitiesAndMalformationChildZero is true, so
                // false or no answer leaves the field empty. One separator is added on every path,
                // so this section is always one field.
                if (hs.DisabilitiesAndMalformationChildZero == true)
                {
                    end += this.handleString(hs.DisabilitiesAndMalformationReasonChildZero, "");
                }
            }
            end += this.separator;
            return end;
        }

        /// <summary>
        /// Returns notes on allergies of mother, father and siblings
        /// </summary>
        public string genForaeldreOgSoeskendeAllergiNoter(ChildObject c)
        {
            ChildDetailsObject child = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            string end = "";
            if (c != null)
            {
                // Notes are written only for yes answers, and the siblings' note is also trimmed.
                // Every path writes three fields.
                if (child.AllergiesMother == choices.yes)
                {
                    end += this.handleString(child.AllergiesMotherDescription, "");
                }
                end += this.separator;
                if (child.AllergiesFather == choices.yes)
                {
                    end += this.handleString(child.AllergiesFatherDescription, "");
                }
                end += this.separator;
                if (child.AllergiesSiblings == choices.yes)
                {
                    end += this.handleString(child.AllergiesSiblingsDescription, "").Trim();
                }
                end += this.separator;
            }
            else
            {
                end += this.separator;
                end += this.separator;
                end += this.separator;
            }
            return end;
        }

        /// <summary>
        /// Returns the notes on breastfeeding
        /// </summary>
        public string genBarnetsErnaeringOgSpisningNoter(JournalSchemaDietDataObject ds)
        {
            string end = "";
            if (ds != null)
            {
                // Five note fields. The text is kept for answer 0 on wanting to breastfeed and on
                // being put to the breast within two hours. For experience, difficulties and MME
                // during hospitalisation it is kept for answer 1. Other answers leave the field
                // empty.
                if (ds.MotherWantsToBreastFeed == 0)
                {
                    end += this.handleString(ds.MotherWantsToBreastFeedText, "");
                }
                end += this.separator;
                if (ds.ExperienceWithBreastFeeding == 1)
                {
                    end += this.handleString(ds.ExperienceWithBreastFeedingText, "");
                }
                end += this.separator;
                if (ds.PutToBreastWithingTwoHours == 0)
                {
                    end += this.handleString(ds.PutToBreastWithingTwoHoursText, "");
                }
                end += this.separator;
                if (ds.DifficultiesWithBreastfeeding == 1)
                {
                    end += this.handleString(ds.DifficultiesWithBreastfeedingText, "");
                }
                end += this.separator;
                if (ds.MMEDuringHospitilzation == 1)
                {
                    end += this.handleString(ds.MMEDuringHospitilzationText, "");
                }
                end += this.separator;
            }
            else
            {
                end += this.separator;
                end += this.separator;
                end += this.separator;
                end += this.separator;
                end += this.separator;
            }
            return end;
        }

        /// <summary>
        /// Returns the notes on vitamins and iron
        /// </summary>
        public string genVitaminerOgJernNoter(JournalSchemaDietDataObject ds)
        {
            string end = "";
            if (ds != null)
            {
                // The explanation is written when the answer is 0, and an answer of 1 leaves the
                // note empty. A value of 2 gives 0 in genVitaminerOgJern but no note here.
                if (ds.Vitamins == 0)
                {
                    end += this.handleString(ds.VitaminsText, "");
                }
                end += this.separator;
                if (ds.Iron == 0)
                {
                    end += this.handleString(ds.IronText, "");
                }
                end += this.separator;
            }
            else
            {
                end += this.separator;
                end += this.separator;
            }
            return end;
        }

        /// <summary>
        /// Returns the notes on other vaccinations
        /// </summary>
        public string genVaccinationerNoter(JournalSchemaHealthChartDataObject hs)
        {
            string end = "";
            // One field on every path. && skips handleString when hs is null.
            if (hs != null && this.handleString(hs.VaccinationsOthers, "").Length >= 2)
            {
                end += this.handleString(hs.VaccinationsOthers, "");
            }
            end += this.separator;
            return end;
        }

        /// <summary>
        /// Returns text and notes of the first three referals {tekst, noter ...}
        /// </summary>
        public string genHenvisningerNoter(ArrayList aktiviteter)
        {
            StringBuilder end = new StringBuilder("");
            ActivityObject tmpAct;
            ArrayList al = new ArrayList();
            if (aktiviteter != null)
            {
                // Uses the same booking-type filter and list order as genHenvisninger, so for the
                // same list, referral k here lines up with age slot k there for the first three.
                foreach (ActivityObject activity in aktiviteter)
                {
                    switch (activity.BookingTypeId)
                    {
                        case (int)ActivityObject.enumBooking.MedicinalBooking_22Month_Physician:
                            al.Add(activity);
                            break;
                        case (int)ActivityObject.enumBooking.Bookingtype_3Year_PediatricResume:
                            al.Add(activity);
                            break;
                        case (int)ActivityObject.enumBooking.MedicinalBooking_4Year_Physician:
                            al.Add(activity);
                            break;
                    }
                }
                // Each of the first three referrals writes the text from henvisningsTekst for its
                // booking type and then the activity's notes. A missing referral writes two empty
                // fields, so the section is always six fields.
                try
                {
                    tmpAct = (ActivityObject)al[0];
                    end.Append(this.handleString(this.henvisningsTekst(tmpAct.BookingTypeId), ""));
                    end.Append(this.separator);
                    end.Append(this.handleString(tmpAct.Notes, ""));
                    end.Append(this.separator);
                }
                catch (ArgumentOutOfRangeException) { end.Append(this.separator); end.Append(this.separator); }
                try
                {
                    tmpAct = (ActivityObject)al[1];
                    end.Append(this.handleString(this.henvisningsTekst(tmpAct.BookingTypeId), ""));
                    end.Append(this.separator);
                    end.Append(this.handleString(tmpAct.Notes, ""));
                    end.Append(this.separator);
                }
                catch (ArgumentOutOfRangeException) { end.Append(this.separator); end.Append(this.separator); }
                try
                {
                    tmpAct = (ActivityObject)al[2];
                    end.Append(this.handleString(this.henvisningsTekst(tmpAct.BookingTypeId), ""));
                    end.Append(this.separator);
                    end.Append(this.handleString(tmpAct.Notes, ""));
                    end.Append(this.separator);
                }
                catch (ArgumentOutOfRangeException) { end.Append(this.separator); end.Append(this.separator); }
            }
            else
            {
                end.Append(this.separator);
                end.Append(this.separator);
                end.Append(this.separator);
                end.Append(this.separator);
                end.Append(this.separator);
                end.Append(this.separator);
            }
            return end.ToString();
        }

        /// <summary>
        /// Returns the diagnoses of the first three hospitalizations
        /// </summary>
        public string genIndlaeggelserAfBarnetNoter(JournalSchemaHealthChartDataObject hs)
        {
            StringBuilder end = new StringBuilder("");
            // Three diagnosis fields for indexes 0 to 2. A missing entry leaves its field empty,
            // and the separator after each try is still added.
            if (hs != null)
            {
                HospitalisationSimple tmp;
                try
                {
                    tmp = (HospitalisationSimple)hs.Hospitalisations[0];
                    end.Append(tmp.Diagnose);
                }
                catch (ArgumentOutOfRangeException) { }
                end.Append(this.separator);
                try
                {
                    tmp = (HospitalisationSimple)hs.Hospitalisations[1];
                    end.Append(tmp.Diagnose);
                }
                catch (ArgumentOutOfRangeException) { }
                end.Append(this.separator);
                try
                {
                    tmp = (HospitalisationSimple)hs.Hospitalisations[2];
                    end.Append(tmp.Diagnose);
                }
                catch (ArgumentOutOfRangeException) { }
                end.Append(this.separator);
            }
            else
            {
                end.Append(this.separator);
                end.Append(this.separator);
                end.Append(this.separator);
            }
            return end.ToString();
        }

        /// <summary>
        /// Returns {Maalinger, Aarsager(supstring genVaekst)}
        /// </summary>
        public string genVaekstDataBarn(ChildObject c, JournalSchemaGrowthChartDataObject gc)
        {
            StringBuilder end = new StringBuilder("");
            // The CPR field comes first. Passing gc or null lets genVaekst choose between the
            // measured values and its fallback.
            end.Append(this.genChildCpr(c));
            if (gc != null)
            {
                end.Append(this.genVaekst(c, gc));
            }
            else
            {
                end.Append(this.genVaekst(c, null));
            }
            return end.ToString();
        }

        public CsvRowData genVaekstDataBarnCsv(ChildObject c, JournalSchemaGrowthChartDataObject gc)
        {
            CsvRowData result = new CsvRowData();
            // genVaekstCpr supplies the measurement columns after the CPR column.
            result.AddMultiple(this.genChildCprCsv(c));
            result.AddMultiple(this.genVaekstCpr(c, gc));
            return result;
        }


        /// <summary>
        /// Returns {Aarsager genVaekst(supstrings), Gestationsalder i uger, Gestationsalder i dage, Apgar efter fem minutter, Hoejde i centimeter for moder alder 0-1, 
        /// Vaegt i gram for moder alder 0-1, Hoejde i centimeter for moder alder 1-5, 
        /// Vaegt i gram for moder alder 1-5, Hoejde i centimeter for moder alder 5-16, 
        /// Vaegt i gram for moder alder 5-16, 
        /// tilsvarende for far}
        /// </summary>
        public string genVaekstDataForaeldre(ChildObject c, JournalSchemaBirthInformationDataObject bi,
                                      ArrayList gclMother, ArrayList gclFather)
        {
            StringBuilder end = new StringBuilder("");
            // Birth fields come first: gestation weeks with 99 and a length argument of 2,
            // gestation days with 999 and 3, then Apgar.
            if (bi != null)
            {
                end.Append(this.handleIntNullableValueProper(bi.GestationAge, "99", 2));
                end.Append(this.handleIntNullableValueProper(bi.GestationAgeDays, "999", 3));

                // Apgar is written as its ToString text. A null value, or one whose text is empty,
                // gives 99.
                if (bi.Apgar != null && bi.Apgar.ToString() != "")
                {
                    end.Append(bi.Apgar.ToString() + this.separator);
                }
                else
                {
                    end.Append("99" + this.separator);
                }
            }
            else
            {
                // Without birth information, the three fields are 99, 999 and 99.
                end.Append("99" + this.separator);
                end.Append("999" + this.separator);
                end.Append("99" + this.separator);
            }


            // In each age band the first entry that fits is used. When no entry fits, the band
            // gets the unknown codes once the last entry has been examined. Each of the three
            // loops therefore adds exactly one height/weight pair.
            if ((gclMother != null) && (gclMother.Count > 0))
            {
                //hvis søgning igennem barnets jounal har resulteret i et resultat
                foreach (
                    JournalSchemaGrowthChartDataObject gcM in gclMother)
                {
                    // Band one holds measurements taken when the child was at most 1 year old. The
                    // age comes from alderIÅr between the birth date derived from the CPR and
                    // MeassurementDate, converted to Int16. List order decides which entry wins:
                    // with entries at ages 3 and 1 in that order, the second is used.
                    if (
                        Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcM.MeassurementDate)) <= 1)
                    {
                        end.Append(this.genMorFarHoejdeVaegt(gcM));
                        break;
                    }
                    else if (object.ReferenceEquals(gcM, gclMother[gclMother.Count - 1]))
                    {
                        end.Append(this.genMorFarHoejdeVaegt(null));
                    }
                }
                foreach (
                    JournalSchemaGrowthChartDataObject gcM in gclMother)
                {
                    // Band two takes ages above 1 and at most 5. A mother measured at ages 0, 4
                    // and 9 gives the age-0 entry to band one, the age-4 entry here and the age-9
                    // entry to band three.
                    if (
                        Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcM.MeassurementDate)) > 1 && // 1- 5 years
                        Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcM.MeassurementDate)) <= 5)
                    {
                        end.Append(this.genMorFarHoejdeVaegt(gcM));
                        break;
                    }
                    else if (object.ReferenceEquals(gcM, gclMother[gclMother.Count - 1]))
                    {
                        end.Append(this.genMorFarHoejdeVaegt(null));
                    }

                }
                foreach (
                    JournalSchemaGrowthChartDataObject gcM in gclMother)
                {
                    // Band three takes ages above 5 up to 16. A measurement taken after age 16
                    // fits no band, so that band falls back to the unknown pair.
                    if (
                        Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcM.MeassurementDate)) > 5 && // 5+ years
                        Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcM.MeassurementDate)) <= 16)
                    {
                        end.Append(this.genMorFarHoejdeVaegt(gcM));
                        break;
                    }
                    else if (object.ReferenceEquals(gcM, gclMother[gclMother.Count - 1]))
                    {
                        end.Append(this.genMorFarHoejdeVaegt(null));
                    }
                }
            }
            else
            {
                // An empty or null mother list writes three unknown pairs directly, one for each
                // band the loops would fill.
                end.Append(this.genMorFarHoejdeVaegt(null));
                end.Append(this.genMorFarHoejdeVaegt(null));
                end.Append(this.genMorFarHoejdeVaegt(null));
            }

            // The father's list goes through the same three bands in the same way.
            if ((gclFather != null) && (gclFather.Count > 0))
            {
                foreach (
                    JournalSchemaGrowthChartDataObject gcF in gclFather)
                {
                    if (Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcF.MeassurementDate)) <= 1)
                    {
                        end.Append(this.genMorFarHoejdeVaegt(gcF));
                        break;
                    }
                    else if (object.ReferenceEquals(gcF, gclFather[gclFather.Count - 1]))
                    {
                        end.Append(this.genMorFarHoejdeVaegt(null));
                    }
                }
                foreach (
                    JournalSchemaGrowthChartDataObject gcF in gclFather)
                {
                    if (
                        Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcF.MeassurementDate)) > 1 && // 1- 5 years
                        Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcF.MeassurementDate)) <= 5)
                    {
                        end.Append(this.genMorFarHoejdeVaegt(gcF));
                        break;
                    }
                    else if (object.ReferenceEquals(gcF, gclFather[gclFather.Count - 1]))
                    {
                        end.Append(this.genMorFarHoejdeVaegt(null));
                    }
                }
                foreach (
                    JournalSchemaGrowthChartDataObject gcF in gclFather)
                {
                    if (
                        Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcF.MeassurementDate)) > 5 && // 5+ years
                        Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcF.MeassurementDate)) <= 16)
                    {
                        end.Append(this.genMorFarHoejdeVaegt(gcF));
                        break;
                    }
                    else if (object.ReferenceEquals(gcF, gclFather[gclFather.Count - 1]))
                    {
                        end.Append(this.genMorFarHoejdeVaegt(null));
                    }
                }
            }
            else
            {
                end.Append(this.genMorFarHoejdeVaegt(null));
                end.Append(this.genMorFarHoejdeVaegt(null));
                end.Append(this.genMorFarHoejdeVaegt(null));
            }

            return end.ToString();
        }

        public CsvRowData genVaekstDataForaeldreCsv(ChildObject c, JournalSchemaBirthInformationDataObject bi,
                                      ArrayList gclMother, ArrayList gclFather)
        {
            CsvRowData result = new CsvRowData();

            // Birth values use the same helpers and codes as the single-line form, and bi?. passes
            // null when there is no birth information.
            result.AddValue("Gestationsalder i uger", this.handleIntNullableValueProper(bi?.GestationAge, "99", 2));
            result.AddValue("Gestationsalder i uger days", this.handleIntNullableValueProper(bi?.GestationAgeDays, "999", 3));
            // A missing bi or a null Apgar gives 99.
            result.AddValue("Apgar efter 5 min.", (bi?.Apgar ?? 99).ToString());

            // The suffix labels each height and weight pair by parent and band. The same variable
            // later carries the father labels, so the band columns are named mor 0, mor 1, mor 5,
            // far 0, far 1 and far 5.
            string motherSuffix = "mor 0";
            if ((gclMother != null) && (gclMother.Count > 0))
            {
                //hvis søgning igennem barnets jounal har resulteret i et resultat
                foreach (
                    JournalSchemaGrowthChartDataObject gcM in gclMother)
                {
                    if (
                        System.Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcM.MeassurementDate)) <= 1)
                    {
                        result.AddMultiple(this.genMorFarHoejdeVaegtCsv(gcM, motherSuffix));
                        break;
                    }
                    else if (object.ReferenceEquals(gcM, gclMother[gclMother.Count - 1]))
                    {
                        result.AddMultiple(this.genMorFarHoejdeVaegtCsv(null, motherSuffix));
                    }
                }

                motherSuffix = "mor 1";
                foreach (
                    JournalSchemaGrowthChartDataObject gcM in gclMother)
                {
                    if (
                        System.Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcM.MeassurementDate)) > 1 && // 1- 5 years
                        System.Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcM.MeassurementDate)) <= 5)
                    {
                        result.AddMultiple(this.genMorFarHoejdeVaegtCsv(gcM, motherSuffix));
                        break;
                    }
                    else if (object.ReferenceEquals(gcM, gclMother[gclMother.Count - 1]))
                    {
                        result.AddMultiple(this.genMorFarHoejdeVaegtCsv(null, motherSuffix));
                    }

                }

                motherSuffix = "mor 5";
                foreach (
                    JournalSchemaGrowthChartDataObject gcM in gclMother)
                {
                    if (
                        System.Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcM.MeassurementDate)) > 5 && // 5+ years
                        System.Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcM.MeassurementDate)) <= 16)
                    {
                        result.AddMultiple(this.genMorFarHoejdeVaegtCsv(gcM, motherSuffix));
                        break;
                    }
                    else if (object.ReferenceEquals(gcM, gclMother[gclMother.Count - 1]))
                    {
                        result.AddMultiple(this.genMorFarHoejdeVaegtCsv(null, motherSuffix));
                    }
                }
            }
            else
            {
                // Without a mother list, all three labelled pairs come from the null record.
                result.AddMultiple(this.genMorFarHoejdeVaegtCsv(null, "mor 0"));
                result.AddMultiple(this.genMorFarHoejdeVaegtCsv(null, "mor 1"));
                result.AddMultiple(this.genMorFarHoejdeVaegtCsv(null, "mor 5"));
            }


            if ((gclFather != null) && (gclFather.Count > 0))
            {
                motherSuffix = "far 0";
                foreach (
                    JournalSchemaGrowthChartDataObject gcF in gclFather)
                {
                    if (System.Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcF.MeassurementDate)) <= 1)
                    {
                        result.AddMultiple(this.genMorFarHoejdeVaegtCsv(gcF, motherSuffix));
                        break;
                    }
                    else if (object.ReferenceEquals(gcF, gclFather[gclFather.Count - 1]))
                    {
                        result.AddMultiple(this.genMorFarHoejdeVaegtCsv(null, motherSuffix));
                    }
                }

                motherSuffix = "far 1";
                foreach (
                    JournalSchemaGrowthChartDataObject gcF in gclFather)
                {
                    if (
                        System.Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcF.MeassurementDate)) > 1 && // 1- 5 years
                        System.Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcF.MeassurementDate)) <= 5)
                    {
                        result.AddMultiple(this.genMorFarHoejdeVaegtCsv(gcF, motherSuffix));
                        break;
                    }
                    else if (object.ReferenceEquals(gcF, gclFather[gclFather.Count - 1]))
                    {
                        result.AddMultiple(this.genMorFarHoejdeVaegtCsv(null, motherSuffix));
                    }
                }
                motherSuffix = "far 5";
                foreach (
                    JournalSchemaGrowthChartDataObject gcF in gclFather)
                {
                    if (
                        System.Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcF.MeassurementDate)) > 5 && // 5+ years
                        System.Convert.ToInt16(this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gcF.MeassurementDate)) <= 16)
                    {
                        result.AddMultiple(this.genMorFarHoejdeVaegtCsv(gcF, motherSuffix));
                        break;
                    }
                    else if (object.ReferenceEquals(gcF, gclFather[gclFather.Count - 1]))
                    {
                        result.AddMultiple(this.genMorFarHoejdeVaegtCsv(null, motherSuffix));
                    }
                }
            }
            else
            {
                result.AddMultiple(this.genMorFarHoejdeVaegtCsv(null, "far 0"));
                result.AddMultiple(this.genMorFarHoejdeVaegtCsv(null, "far 1"));
                result.AddMultiple(this.genMorFarHoejdeVaegtCsv(null, "far 5"));
            }

            return result;
        }
        /// <summary>
        /// returns {Maneder, alder i dage genVaekst(supstring)}
        /// </summary>
        public string genVaekst(ChildObject c, JournalSchemaGrowthChartDataObject gc)
        {
            string end = "";
            // Six fields per measurement: date, age in years, age in months, weight in grams,
            // height and head circumference. Both ages use the birth date derived from c.Cpr.
            if (gc != null)
            {
                end += this.handleDateTimeTrim(gc.MeassurementDate);
                end = end + this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gc.MeassurementDate) + this.separator;
                end = end + this.alderIMaaneder(AgeCalculator.CprToDate(c.Cpr), gc.MeassurementDate) + this.separator;
                if (gc.WeightInKg != 0)
                {
                    // Weight is converted to grams, so 3.5 kg becomes 3500. ToString uses the
                    // current culture here, while genVaekstCpr uses the invariant culture. Both
                    // then replace a comma or a dot with ';', so a fractional gram value gets the
                    // same mark either way.
                    double weight = gc.WeightInKg * 1000; //translates from kg to gram
                    string weightString = weight.ToString();
                    weightString = weightString.Replace(',', ';');
                    weightString = weightString.Replace('.', ';');
                    // Leading zeros are removed after the replacements. A weight of exactly 0
                    // never reaches this line, because it writes 99999 instead.
                    end = end + this.handleString(weightString, "").TrimStart(new char[] { '0' }) + this.separator;
                }
                else
                {
                    end = end + "99999" + this.separator;
                }
                // Height and head circumference are truncated before the zero test. A height of
                // 87.9 cm becomes 87, and any value below 1 counts as unknown, which writes 999
                // for height or 99,9 for head circumference.
                int hojde = (int)gc.HeightInCm;
                if (hojde != 0)
                {
                    end = end + hojde + this.separator;
                }
                else
                {
                    end = end + "999" + this.separator;
                }
                int omkreds = (int)gc.HeadCircumference;
                if (omkreds != 0)
                {
                    end = end + omkreds + this.separator;
                }
                else
                {
                    end = end + "99,9" + this.separator;
                }
            }
            else
            {
                // Without a measurement, the date field is empty and is followed by 99, 99, 99999,
                // 999 and 99,9: six fields, as in the filled branch.
                end = this.separator + "99" + this.separator + "99" + this.separator + "99999" + this.separator + "999" + this.separator +
                       "99,9" + this.separator;
            }
            return end;
        }

        public CsvRowData genVaekstCpr(ChildObject c, JournalSchemaGrowthChartDataObject gc)
        {
            CsvRowData result = new CsvRowData();
            if (gc != null)
            {
                // Same derivations and unknown codes as genVaekst, each stored under its Felt
                // label.
                result.AddValue("Felt87-Date", this.handleDateTimeTrim(gc.MeassurementDate));
                result.AddValue("Felt88-Date", this.alderIÅr(AgeCalculator.CprToDate(c.Cpr), gc.MeassurementDate) + this.separator);
                result.AddValue("Felt89-Date", this.alderIMaaneder(AgeCalculator.CprToDate(c.Cpr), gc.MeassurementDate) + this.separator);
                if (gc.WeightInKg != 0)
                {
                    double weight = gc.WeightInKg * 1000; //translates from kg to gram
                    // The invariant culture writes a dot as the decimal mark before the
                    // replacements run.
                    string weightString = weight.ToString(CultureInfo.InvariantCulture);
                    weightString = weightString.Replace(',', ';');
                    weightString = weightString.Replace('.', ';');
                    result.AddValue("Felt90-vaegt", this.handleString(weightString, "").TrimStart(new char[] { '0' }) + this.separator);
                }
                else
                {
                    result.AddValue("Felt90-vaegt", "99999" + this.separator);
                }
                int hojde = (int)gc.HeightInCm;
                if (hojde != 0)
                {
                    result.AddValue("Felt91-hoejde", hojde + this.separator);
                }
                else
                {
                    result.AddValue("Felt91-hoejde", "999" + this.separator);
                }
                int omkreds = (int)gc.HeadCircumference;
                if (omkreds != 0)
                {
                    result.AddValue("Felt92-hovedomfang", omkreds + this.separator);
                }
                else
                {
                    result.AddValue("Felt92-hovedomfang", "99,9" + this.separator);
                }
            }
            else
            {
                // With no measurement, the columns get the same fallback codes as the single-line
                // form, with an empty date.
                result.AddValue("Felt87-Date", string.Empty);
                result.AddValue("Felt88-Date", "99");
                result.AddValue("Felt89-Date", "99");
                result.AddValue("Felt90-vaegt", "99999");
                result.AddValue("Felt91-hoejde", "999");
                result.AddValue("Felt92-hovedomfang", "99,9");
            }
            return result;
        }

        /// <summary>
        /// Returns {hoejde i centimeter, vaegt i gram(suffix genVaekst)}
        /// </summary>
        public string genMorFarHoejdeVaegt(JournalSchemaGrowthChartDataObject gc)
        {
            string end = "";
            if (gc != null)
            {
                // Two fields, height and then weight. Height is truncated before its zero test,
                // but weight is tested on its raw value. So 0.4 kg passes the test, becomes "0",
                // and TrimStart leaves an empty field.
                int hojde = (int)gc.HeightInCm;
                if (hojde != 0)
                {
                    end = end + hojde + this.separator;
                }
                else
                {
                    end = end + "999" + this.separator;
                }
                if (gc.WeightInKg != 0)
                {
                    // Parent weight is written in whole kilograms, cut as the height is, not
                    // converted to grams like the child's weight. A weight of 68.5 kg becomes "68".
                    string weightString = ((int)gc.WeightInKg).ToString();
                    weightString = weightString.Replace(',', ';');
                    weightString = weightString.Replace('.', ';');
                    end = end + this.handleString(weightString, "").TrimStart(new char[] { '0' }) + this.separator;
                }
                else
                {
                    end = end + "999" + this.separator;
                }
            }
            else
            {
                // A missing record writes 999 for both height and weight.
                end = "999" + this.separator + "999" + this.separator;
            }
            return end;
        }

        public CsvRowData genMorFarHoejdeVaegtCsv(JournalSchemaGrowthChartDataObject gc, string suffix = null)
        {
            CsvRowData result = new CsvRowData();

            // A null record or a height of exactly 0 gives 999. Any other value is truncated, so
            // 172.8 becomes 172, and 0.4 becomes 0 because the test looks at the raw value.
            var hojde = (gc?.HeightInCm ?? 0) == 0 ? 999 : (int)gc.HeightInCm;
            result.AddValue($"hojde {suffix}", hojde.ToString());

            // When gc is null, the condition is true and ((int?)gc?.WeightInKg).ToString() yields an
            // empty string, so the column is empty rather than 999. Only a record with a weight of
            // zero gets 999.
            var weightString = gc == null || gc.WeightInKg != 0 ? ((int?)gc?.WeightInKg).ToString() : "999";
            weightString = weightString.Replace(',', ';');
            weightString = weightString.Replace('.', ';');

            // The weight is in whole kilograms, as in the single-line variant. TrimStart removes
            // every leading '0'.
            result.AddValue($"vaegt {suffix}", this.handleString(weightString, "").TrimStart('0'));
            return result;
        }

        #endregion
    }
}
