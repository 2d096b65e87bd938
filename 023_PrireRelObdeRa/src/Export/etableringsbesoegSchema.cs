/*
 * Turns one establishing-visit journal, the child record and the mother's and father's welfare
 * journals into export output in two forms. The output is either one separator-delimited text line
 * or a CsvRowData row with named columns. genSchemaLine and genSchemaCsv call a pair of section
 * generators per form, in the same fixed order, so field positions in the text line match column
 * order in the CSV row. Every generator accepts a null source object and then writes default
 * values ("0" flags, empty or fallback text), so a missing journal never shortens the row. Helpers
 * such as handleBool, handleString, separator and GetDentistInitials are not declared in this
 * class.
 */
using System.Linq;
using System.Text;
using PrireRel.Data;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using log4net;

namespace PrireRel.ObdeRa.Export 
{
    /// <summary>
    /// Export schema for the establishing visit; SchemaVersion and ObdeRaId feed genHeader, and
    /// each section has a text generator and a matching Csv generator that must stay aligned field
    /// for field.
    /// </summary>
    public class etableringsbesoegSchema : ExportSchema
    {
        
        /// <summary>
        /// Written as the first header field; changing it changes every header produced by
        /// genHeader.
        /// </summary>
        public static string SchemaVersion { get { return "2"; } }
        public static string SchemaTitel { get { return "Etableringsbesøg"; } }
        /// <summary>
        /// Written as the second header field by genHeader, directly after SchemaVersion.
        /// </summary>
        public static string ObdeRaId { get { return "4"; } }

        /// <summary>
        /// Builds the full text line by appending each section in a fixed order; the receiving
        /// format is positional, so reordering or dropping a call shifts every later field. Both
        /// parent journals may be null; their generators then emit default flags.
        /// </summary>
        public string genSchemaLine(ChildObject c, PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev, PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema.ParentWelfareMotherJournalSchemaDataObject journalSchemaParentWelfareMotherSchemaDataObjectA1, PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema.ParentWelfareFatherJournalSchemaDataObject journalSchemaParentWelfareFatherSchemaDataObjectA1)
        {
            // Each section returns its own trailing separators (or none, for flag runs), so pieces
            // are simply appended with nothing added between them.
            System.Text.StringBuilder sl = new System.Text.StringBuilder("");
            sl.Append(this.genBesoegsDatoAndLogin(ev));
            sl.Append(this.genTilstede(ev));
            sl.Append(this.genBarnCPR(c));
            sl.Append(this.genKommuneNr(c));
            sl.Append(this.genGraviditet(ev));
            sl.Append(this.genFoedsel(ev));
            sl.Append(this.genFoedestedOgUdskrivelse(ev));
            sl.Append(this.genUndersoegelseOgObservationer(ev));
            sl.Append(this.genBarnetsErnaeringOgSpisning(ev));
            // The mother journal feeds two consecutive sections, physical then mental state,
            // followed by the father's mental state.
            sl.Append(this.genMorsFysiskeTilstand(journalSchemaParentWelfareMotherSchemaDataObjectA1));
            sl.Append(this.genMorsPsykiskeTilstand(journalSchemaParentWelfareMotherSchemaDataObjectA1));
            sl.Append(this.GenerateFatherMentalCondition(journalSchemaParentWelfareFatherSchemaDataObjectA1));
            sl.Append(this.genForaeldre_barnKontaktOgSamspil(ev));
            sl.Append(this.genBarnetsSignalerOgReaktioner(ev));
            return sl.ToString();
        }

        /// <summary>
        /// CSV counterpart of genSchemaLine: merges each section's named values into one row,
        /// calling the sections in the same order so columns line up with the text line's fields.
        /// </summary>
        public CsvRowData genSchemaCsv(ChildObject c, PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev, PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema.ParentWelfareMotherJournalSchemaDataObject journalSchemaParentWelfareMotherSchemaDataObjectA1, PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema.ParentWelfareFatherJournalSchemaDataObject journalSchemaParentWelfareFatherSchemaDataObjectA1)
        {
            var rd = new CsvRowData();
            // AddMultiple appends all values of the section row; several sections reuse labels
            // such as "Andet" and "Henvist", so columns are told apart by position rather than
            // label.
            rd.AddMultiple(this.genBesoegsDatoAndLoginCsv(ev));
            rd.AddMultiple(this.genTilstedeCsv(ev));
            rd.AddMultiple(this.genBarnCPRCsv(c));
            rd.AddMultiple(this.genKommuneNrCsv(c));
            rd.AddMultiple(this.genGraviditetCsv(ev));
            rd.AddMultiple(this.genFoedselCsv(ev));
            rd.AddMultiple(this.genFoedestedOgUdskrivelseCsv(ev));
            rd.AddMultiple(this.genUndersoegelseOgObservationerCsv(ev));
            rd.AddMultiple(this.genBarnetsErnaeringOgSpisningCsv(ev));
            rd.AddMultiple(this.genMorsFysiskeTilstandCsv(journalSchemaParentWelfareMotherSchemaDataObjectA1));
            rd.AddMultiple(this.genMorsPsykiskeTilstandCsv(journalSchemaParentWelfareMotherSchemaDataObjectA1));
            rd.AddMultiple(this.GenerateFatherMentalConditionCsv(journalSchemaParentWelfareFatherSchemaDataObjectA1));
            rd.AddMultiple(this.genForaeldre_barnKontaktOgSamspilCsv(ev));
            rd.AddMultiple(this.genBarnetsSignalerOgReaktionerCsv(ev));
            return rd;
        }

        /// <summary>
        /// Header line of version then schema id, each followed by separator, giving "2",
        /// separator, "4", separator.
        /// </summary>
        public string genHeader()
        {
            return "" + SchemaVersion + separator + ObdeRaId + separator;
        }

        /// <summary>
        /// Emits two separator-terminated fields: visit date and the initials of whoever documented
        /// the visit. With a null journal both fields are empty, so the line still has exactly two
        /// separators here.
        /// </summary>
        public string genBesoegsDatoAndLogin(PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev)
        {
            string seHeader = "";
            if (ev != null)
            {
                // Formats as two-digit day, two-digit month and four-digit year with no separators
                // between them, eight characters in all.
                seHeader = seHeader + ev.VisitationDate.ToString("ddMMyyyy") + separator;
                // DocumentedBy is converted to string before lookup, so GetDentistInitials
                // receives its text form rather than the raw value.
                seHeader = seHeader + this.GetDentistInitials(ev.DocumentedBy.ToString()) + separator;
            }
            else
            {
                // Keeps field count stable for a missing journal: two empty fields instead of date
                // and initials.
                seHeader = seHeader + separator + separator;
            }
            return seHeader;
        }

        /// <summary>
        /// Same two values as the text version under the columns VisitationDate and Initials; a
        /// null journal yields empty strings rather than a skipped column.
        /// </summary>
        public CsvRowData genBesoegsDatoAndLoginCsv(PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev)
        {
            var rd = new CsvRowData();
            rd.AddValue("VisitationDate", ev == null ? string.Empty : ev.VisitationDate.ToString("ddMMyyyy"));
            rd.AddValue("Initials", ev == null ? string.Empty : this.GetDentistInitials(ev.DocumentedBy.ToString()));
            return rd;
        }
        
        /// <summary>
        /// Three presence flags (mother, father, other) rendered as "1" or "0"; no separator is
        /// appended here, so field boundaries depend on what handleBool itself returns.
        /// </summary>
        public string genTilstede(PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev)
        {
            string seHeader = "";
            if (ev != null)
            {
                seHeader += this.handleBool(ev.PresentMother, "1", "0");
                seHeader += this.handleBool(ev.PresentFather, "1", "0");
                seHeader += this.handleBool(ev.PresentOther, "1", "0");
            }
            else
            {
                // A missing journal writes the same three flags as if each were false, keeping the
                // width identical.
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
            }
            return seHeader;
        }

        /// <summary>
        /// ev?. turns each flag into a nullable bool when ev is null, and handleBool is given that
        /// null; the text version passes literal false instead.
        /// </summary>
        public CsvRowData genTilstedeCsv(PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev)
        {
            var rd = new CsvRowData();
            rd.AddValue("Mor", this.handleBool(ev?.PresentMother, "1", "0"));
            rd.AddValue("Far", this.handleBool(ev?.PresentFather, "1", "0"));
            rd.AddValue("Andre", this.handleBool(ev?.PresentOther, "1", "0"));
            return rd;
        }


        /// <summary>
        /// Looks up the child's details record by ChildId and writes its home county code, passing
        /// "999" as the fallback for handleIntNullableValueProper when the code is missing.
        /// </summary>
        public string genKommuneNr(ChildObject c)
        {
            // The lookup only runs for a non-null child; the result is cast to ChildDetailsObject,
            // and cdo?. below covers a null lookup result as well.
            PrireRel.ObdeRa.ChildDetails.DL.ChildDetailsObject cdo = c == null ? null : (PrireRel.ObdeRa.ChildDetails.DL.ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            string seHeader = "";
            if (c != null)
            {
                seHeader += this.handleIntNullableValueProper(cdo?.HomeCountyCode, "999");
            }
            else
            {
                // A missing child writes a bare separator in place of the county field.
                seHeader += separator;
            }
            return seHeader;
        }

        /// <summary>
        /// CSV twin of genKommuneNr, repeating the same database lookup, so each form hits the data
        /// manager separately.
        /// </summary>
        public CsvRowData genKommuneNrCsv(ChildObject c)
        {
            PrireRel.ObdeRa.ChildDetails.DL.ChildDetailsObject cdo = c == null ? null : (PrireRel.ObdeRa.ChildDetails.DL.ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            var rd = new CsvRowData();
            rd.AddValue("KommuneNr", this.handleIntNullableValueProper(cdo?.HomeCountyCode, "999"));
            return rd;
        }

        /// <summary>
        /// The child's CPR text followed by a separator; the separator is appended in both branches
        /// so the field exists even for a null child.
        /// </summary>
        public string genBarnCPR(ChildObject c)
        {
            string seHeader = "";
            if (c != null)
            {
                seHeader += this.handleString(c.Cpr, "");
            }
            seHeader += separator;
            return seHeader;
        }

        /// <summary>
        /// A null child gives handleString a null value with "" as fallback under the CPR column.
        /// </summary>
        public CsvRowData genBarnCPRCsv(ChildObject c)
        {
            var rd = new CsvRowData();
            rd.AddValue("CPR", this.handleString(c?.Cpr, ""));
            return rd;
        }
        
        /// <summary>
        /// Four pregnancy flags (IA, complications, parents' experience, other), each as "1" or
        /// "0", with the same four written as false for a null journal.
        /// </summary>
        public string genGraviditet(PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev)
        {
            string seHeader = "";
            if (ev != null)
            {
                seHeader += this.handleBool(ev.PregnancyIA, "1", "0");
                seHeader += this.handleBool(ev.PregnancyComplications, "1", "0");
                seHeader += this.handleBool(ev.PregnancyParentsExperience, "1", "0");
                seHeader += this.handleBool(ev.PregnancyOther, "1", "0");
            }
            else
            {
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
            }
            return seHeader;
        }

        /// <summary>
        /// Column labels are the Danish form headings for the same four flags, in the same order as
        /// genGraviditet.
        /// </summary>
        public CsvRowData genGraviditetCsv(PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev)
        {
            var rd = new CsvRowData();
            rd.AddValue("Graviditet", this.handleBool(ev?.PregnancyIA, "1", "0"));
            rd.AddValue("Komplikationer", this.handleBool(ev?.PregnancyComplications, "1", "0"));
            rd.AddValue("Forældrenes oplevelse af graviditeten", this.handleBool(ev?.PregnancyParentsExperience, "1", "0"));
            rd.AddValue("Andet", this.handleBool(ev?.PregnancyOther, "1", "0"));
            return rd;
        }
        
        /// <summary>
        /// Four birth flags; unlike most sections these use the handleBool overload without
        /// explicit "1"/"0" arguments, so their rendering is whatever that overload produces.
        /// </summary>
        public string genFoedsel(PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev)
        {
            string seHeader = "";
            if (ev != null)
            {
                seHeader += this.handleBool(ev.BirthIA);
                seHeader += this.handleBool(ev.BirthComplications);
                seHeader += this.handleBool(ev.BirthParentsExperience);
                seHeader += this.handleBool(ev.BirthOther);
            }
            else
            {
                // The first two defaults use the short overload and the last two pass "1"/"0";
                // output matches the non-null branch only if both overloads render false alike.
                seHeader += this.handleBool(false);
                seHeader += this.handleBool(false);
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
            }
            return seHeader;
        }

        /// <summary>
        /// All four birth flags go under the same "Foedsel" label, so only their position separates
        /// them in the row.
        /// </summary>
        public CsvRowData genFoedselCsv(PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev)
        {
            var rd = new CsvRowData();
            rd.AddValue("Foedsel", this.handleBool(ev?.BirthIA));
            rd.AddValue("Foedsel", this.handleBool(ev?.BirthComplications));
            rd.AddValue("Foedsel", this.handleBool(ev?.BirthParentsExperience));
            rd.AddValue("Foedsel", this.handleBool(ev?.BirthOther));
            return rd;
        }

        /// <summary>
        /// Writes three separator-terminated fields: birth hospital name cut to 14 characters, a
        /// place-of-birth code and a length-of-stay code. Both codes start at "0" and are kept as
        /// "0" when no flag is set.
        /// </summary>
        public string genFoedestedOgUdskrivelse(PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev)
        {
            string seHeader = "";
            string hospitalType = "0";
            string hospitalTime = "0";
            if (ev != null)
            {
                // handleString with "" fallback guards against a null name before Length is read;
                // for a 20-character name only the first 14 characters are written, and a
                // 9-character name is written whole.
                if (this.handleString(ev.PlaceOfBirthHospital, "").Length >= 14)
                {
                    seHeader += this.handleString(ev.PlaceOfBirthHospital, "").Substring(0, 14);
                }
                else
                {
                    seHeader += this.handleString(ev.PlaceOfBirthHospital, "");
                }
                seHeader += separator;
                // The checks run in sequence and each later match overwrites the code, so with
                // several flags set the last wins: maternity ward "3" beats home "1", which beats
                // clinic "2". For example clinic plus home gives "1".
                if (ev.PlaceOfBirthClinic)
                {
                    hospitalType = "2";
                }
                if (ev.PlaceOfBirthHome)
                {
                    hospitalType = "1";
                }
                if (ev.PlaceOfBirthMaternityWard)
                {
                    hospitalType = "3";
                }
                seHeader += hospitalType + separator;

                // Same overwrite rule for the stay: the longest flagged period wins, so 24 hours
                // plus 4-6 days gives "4", and over 6 days gives "5" whatever else is set.
                if (ev.Hospitalised_6_hours)
                {
                    hospitalTime = "1";
                }
                if (ev.Hospitalised_24_hours)
                {
                    hospitalTime = "2";
                }
                if (ev.Hospitalised_2_3_days)
                {
                    hospitalTime = "3";
                }
                if (ev.Hospitalised_4_6_days)
                {
                    hospitalTime = "4";
                }
                if (ev.Hospitalised_over_6_days)
                {
                    hospitalTime = "5";
                }
                seHeader += hospitalTime + separator;
            }
            else
            {
                // A null journal yields an empty name field and both codes as "0", three fields
                // just as in the non-null branch.
                seHeader += separator;
                seHeader += hospitalType + separator;
                seHeader += hospitalTime + separator;
            }

            return seHeader;
        }

        /// <summary>
        /// CSV twin of genFoedestedOgUdskrivelse with the same 14-character cut and the same
        /// last-flag-wins codes; ev?.Flag == true treats a null journal as all flags false.
        /// </summary>
        public CsvRowData genFoedestedOgUdskrivelseCsv(PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev)
        {
            var rd = new CsvRowData();
            string hospitalType = "0";
            string hospitalTime = "0";
            // Unlike the text form, a null or whitespace name is passed to AddValue as-is rather
            // than through handleString, so an empty name may reach the row as null.
            string hospitalValue = ev?.PlaceOfBirthHospital;
            // Truncation only applies to names longer than 14 characters; a name of exactly 14 is
            // already the right length, matching the text form's result.
            if (!string.IsNullOrWhiteSpace(hospitalValue) && this.handleString(hospitalValue, "").Length > 14)
            {
                hospitalValue = this.handleString(hospitalValue, "").Substring(0, 14);
            }
            rd.AddValue("Sygehus", hospitalValue);

            if (ev?.PlaceOfBirthClinic == true)
            {
                hospitalType = "2";
            }
            if (ev?.PlaceOfBirthHome == true)
            {
                hospitalType = "1";
            }
            if (ev?.PlaceOfBirthMaternityWard == true)
            {
                hospitalType = "3";
            }
            // Column label for the place-of-birth code; the code values are the same "0" to "3" as
            // the text form.
            rd.AddValue("hospitalTyle", hospitalType);

            if (ev?.Hospitalised_6_hours == true)
            {
                hospitalTime = "1";
            }
            if (ev?.Hospitalised_24_hours == true)
            {
                hospitalTime = "2";
            }
            if (ev?.Hospitalised_2_3_days == true)
            {
                hospitalTime = "3";
            }
            if (ev?.Hospitalised_4_6_days == true)
            {
                hospitalTime = "4";
            }
            if (ev?.Hospitalised_over_6_days == true)
            {
                hospitalTime = "5";
            }
            // Length-of-stay code "0" to "5", chosen by the last matching flag as above.
            rd.AddValue("Udskrevet efter", hospitalTime);

            return rd;
        }

        /// <summary>
        /// Two observation flags (IA and referred) using the short handleBool overload, with two
        /// false defaults for a null journal.
        /// </summary>
        public string genUndersoegelseOgObservationer(PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev)
        {
            string seHeader = "";
            if (ev != null)
            {
                seHeader += this.handleBool(ev.ObservationsIA);
                seHeader += this.handleBool(ev.ObservationsReferred);
            }
            else
            {
                seHeader += this.handleBool(false);
                seHeader += this.handleBool(false);
            }
            return seHeader;
        }

        /// <summary>
        /// Same two flags under named columns, again with the short overload so rendering matches
        /// genUndersoegelseOgObservationer.
        /// </summary>
        public CsvRowData genUndersoegelseOgObservationerCsv(PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev)
        {
            var rd = new CsvRowData();
            rd.AddValue("Undersoegelser og observationer", this.handleBool(ev?.ObservationsIA));
            rd.AddValue("Henvist", this.handleBool(ev?.ObservationsReferred));
            return rd;
        }

        /// <summary>
        /// Six nutrition flags in fixed order: IA, partial MME, only MME, problems, other,
        /// referred; the null branch writes six false flags.
        /// </summary>
        public string genBarnetsErnaeringOgSpisning(PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev)
        {
            string seHeader = "";
            if (ev != null)
            {
                seHeader += this.handleBool(ev.NutritionIA, "1", "0");
                seHeader += this.handleBool(ev.NutritionPartialMME, "1", "0");
                seHeader += this.handleBool(ev.NutritionOnlyMME, "1", "0");
                seHeader += this.handleBool(ev.NutritionProblems, "1", "0");
                seHeader += this.handleBool(ev.NutritionOther, "1", "0");
                seHeader += this.handleBool(ev.NutritionReferred, "1", "0");
            }
            else
            {
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
            }
            return seHeader;
        }

        /// <summary>
        /// Column order mirrors genBarnetsErnaeringOgSpisning; the partial and only MME flags are
        /// independent bools, so both can be "1".
        /// </summary>
        public CsvRowData genBarnetsErnaeringOgSpisningCsv(PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev)
        {
            var rd = new CsvRowData();
            rd.AddValue("Barnets ernaering og spisning", this.handleBool(ev?.NutritionIA, "1", "0"));
            rd.AddValue("Tilskud af MME", this.handleBool(ev?.NutritionPartialMME, "1", "0"));
            rd.AddValue("Udelukkende MME", this.handleBool(ev?.NutritionOnlyMME, "1", "0"));
            rd.AddValue("Problemer med spisning", this.handleBool(ev?.NutritionProblems, "1", "0"));
            rd.AddValue("Andet", this.handleBool(ev?.NutritionOther, "1", "0"));
            rd.AddValue("Henvist", this.handleBool(ev?.NutritionReferred, "1", "0"));
            return rd;
        }
        
        /// <summary>
        /// Reads the mother welfare journal, not the visit journal: six physical-health flags from
        /// no comments through referred, or six false flags when that journal is null.
        /// </summary>
        public string genMorsFysiskeTilstand(PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema.ParentWelfareMotherJournalSchemaDataObject ev)
        {
            string seHeader = "";
            if (ev != null)
            {
                seHeader += this.handleBool(ev.MothersHealthNoComments, "1", "0");
                seHeader += this.handleBool(ev.MothersHealthBleeding, "1", "0");
                seHeader += this.handleBool(ev.MothersHealthPelvis, "1", "0");
                seHeader += this.handleBool(ev.MothersHealthCrackedNipples, "1", "0");
                seHeader += this.handleBool(ev.MothersHealthOther, "1", "0");
                seHeader += this.handleBool(ev.MothersHealthReferred, "1", "0");
            }
            else
            {
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
            }
            return seHeader;
        }

        /// <summary>
        /// CSV twin of genMorsFysiskeTilstand with one labelled column per flag in the same order.
        /// </summary>
        public CsvRowData genMorsFysiskeTilstandCsv(PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema.ParentWelfareMotherJournalSchemaDataObject ev)
        {
            var rd = new CsvRowData();
            rd.AddValue("Mors fysiske tilstand", this.handleBool(ev?.MothersHealthNoComments, "1", "0"));
            rd.AddValue("Blødning", this.handleBool(ev?.MothersHealthBleeding, "1", "0"));
            rd.AddValue("Baekkengener", this.handleBool(ev?.MothersHealthPelvis, "1", "0"));
            rd.AddValue("Revnede brystvorter", this.handleBool(ev?.MothersHealthCrackedNipples, "1", "0"));
            rd.AddValue("Andet", this.handleBool(ev?.MothersHealthOther, "1", "0"));
            rd.AddValue("Henvist", this.handleBool(ev?.MothersHealthReferred, "1", "0"));
            return rd;
        }
        
        /// <summary>
        /// Seven mental-state flags from the mother journal; the father section that follows writes
        /// the same seven-flag layout from its own journal.
        /// </summary>
        public string genMorsPsykiskeTilstand(PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema.ParentWelfareMotherJournalSchemaDataObject ev)
        {
            string seHeader = "";
            if (ev != null)
            {
                seHeader += this.handleBool(ev.MotherMentalConditionNoComments, "1", "0");
                seHeader += this.handleBool(ev.MotherMentalConditionSad, "1", "0");
                seHeader += this.handleBool(ev.MotherMentalConditionAnxiety, "1", "0");
                seHeader += this.handleBool(ev.MotherMentalConditionSleep, "1", "0");
                seHeader += this.handleBool(ev.MotherMentalConditionTroublefree, "1", "0");
                seHeader += this.handleBool(ev.MotherMentalConditionOther, "1", "0");
                seHeader += this.handleBool(ev.MotherMentalConditionReferred, "1", "0");
            }
            else
            {
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
            }
            return seHeader;
        }

        /// <summary>
        /// Labels here repeat those in GenerateFatherMentalConditionCsv, so mother and father
        /// columns differ only by their section's first label and position.
        /// </summary>
        public CsvRowData genMorsPsykiskeTilstandCsv(PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema.ParentWelfareMotherJournalSchemaDataObject ev)
        {
            var rd = new CsvRowData();
            rd.AddValue("Mors psykiske tilstand", this.handleBool(ev?.MotherMentalConditionNoComments, "1", "0"));
            rd.AddValue("Ked af det/trist", this.handleBool(ev?.MotherMentalConditionSad, "1", "0"));
            rd.AddValue("Angst", this.handleBool(ev?.MotherMentalConditionAnxiety, "1", "0"));
            rd.AddValue("Søvnproblemer", this.handleBool(ev?.MotherMentalConditionSleep, "1", "0"));
            rd.AddValue("problemløs", this.handleBool(ev?.MotherMentalConditionTroublefree, "1", "0"));
            rd.AddValue("Andet", this.handleBool(ev?.MotherMentalConditionOther, "1", "0"));
            rd.AddValue("Henvist", this.handleBool(ev?.MotherMentalConditionReferred, "1", "0"));
            return rd;
        }
        
        /// <summary>
        /// Seven father mental-state flags with "1"/"0" rendering; a null father journal yields
        /// seven false flags, keeping the line width unchanged.
        /// </summary>
        public string GenerateFatherMentalCondition(PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema.ParentWelfareFatherJournalSchemaDataObject ev)
        {
            string seHeader = "";
            if (ev != null)
            {
                seHeader += this.handleBool(ev.FatherMentalConditionNoComments, "1", "0");
                seHeader += this.handleBool(ev.FatherMentalConditionSad, "1", "0");
                seHeader += this.handleBool(ev.FatherMentalConditionAnxiety, "1", "0");
                seHeader += this.handleBool(ev.FatherMentalConditionSleep, "1", "0");
                seHeader += this.handleBool(ev.FatherMentalConditionTroublefree, "1", "0");
                seHeader += this.handleBool(ev.FatherMentalConditionOther, "1", "0");
                seHeader += this.handleBool(ev.FatherMentalConditionReferred, "1", "0");
            }
            else
            {
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
            }
            return seHeader;
        }

        /// <summary>
        /// Same seven flags as columns, in the order of GenerateFatherMentalCondition.
        /// </summary>
        public CsvRowData GenerateFatherMentalConditionCsv(PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema.ParentWelfareFatherJournalSchemaDataObject ev)
        {
            var rd = new CsvRowData();
            rd.AddValue("Fars psykiske tilstand", this.handleBool(ev?.FatherMentalConditionNoComments, "1", "0"));
            rd.AddValue("Ked af det/trist", this.handleBool(ev?.FatherMentalConditionSad, "1", "0"));
            rd.AddValue("Angst", this.handleBool(ev?.FatherMentalConditionAnxiety, "1", "0"));
            rd.AddValue("Søvnproblemer", this.handleBool(ev?.FatherMentalConditionSleep, "1", "0"));
            rd.AddValue("problemløs", this.handleBool(ev?.FatherMentalConditionTroublefree, "1", "0"));
            rd.AddValue("Andet", this.handleBool(ev?.FatherMentalConditionOther, "1", "0"));
            rd.AddValue("Henvist", this.handleBool(ev?.FatherMentalConditionReferred, "1", "0"));
            return rd;
        }

        /// <summary>
        /// Seven parent-child contact flags from the visit journal: IA, care, activities, signals,
        /// siblings, other, referred.
        /// </summary>
        public string genForaeldre_barnKontaktOgSamspil(PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev)
        {
            string seHeader = "";
            if (ev != null)
            {
                seHeader += this.handleBool(ev.ContactIA, "1", "0");
                seHeader += this.handleBool(ev.ContactCare, "1", "0");
                seHeader += this.handleBool(ev.ContactActivitiesAndTending, "1", "0");
                seHeader += this.handleBool(ev.ContactUnderstandsSignals, "1", "0");
                seHeader += this.handleBool(ev.ContactUnderstandsSiblings, "1", "0");
                seHeader += this.handleBool(ev.ContactOther, "1", "0");
                seHeader += this.handleBool(ev.ContactReferred, "1", "0");
            }
            else
            {
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
                seHeader += this.handleBool(false, "1", "0");
            }
            return seHeader;
        }

        /// <summary>
        /// Column labels are the form headings for the seven contact flags, in the same order as
        /// the text version.
        /// </summary>
        public CsvRowData genForaeldre_barnKontaktOgSamspilCsv(PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev)
        {
            var rd = new CsvRowData();
            rd.AddValue("Forældre-barn kontakt og samspil", this.handleBool(ev?.ContactIA, "1", "0"));
            rd.AddValue("Barnets pasning og pleje", this.handleBool(ev?.ContactCare, "1", "0"));
            rd.AddValue("Afpasning af aktiviteter efter barnets behov", this.handleBool(ev?.ContactActivitiesAndTending, "1", "0"));
            rd.AddValue("Forståelse og handling på barnets signaler og følelsesmlæssige behov", this.handleBool(ev?.ContactUnderstandsSignals, "1", "0"));
            rd.AddValue("Forståelse og handling på søskendes reaktioner", this.handleBool(ev?.ContactUnderstandsSiblings, "1", "0"));
            rd.AddValue("Andet", this.handleBool(ev?.ContactOther, "1", "0"));
            rd.AddValue("Henvist", this.handleBool(ev?.ContactReferred, "1", "0"));
            return rd;
        }
        
        /// <summary>
        /// Seven child-signal flags; the non-null branch passes "1"/"0" while the null branch uses
        /// the short overload, so defaults match only if both render false alike.
        /// </summary>
        public string genBarnetsSignalerOgReaktioner(PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev)
        {
            string seHeader = "";
            if (ev != null)
            {
                seHeader += this.handleBool(ev.SignalIA, "1", "0");
                seHeader += this.handleBool(ev.SignalDayRythm, "1", "0");
                seHeader += this.handleBool(ev.SignalSleep, "1", "0");
                seHeader += this.handleBool(ev.SignalCrying, "1", "0");
                seHeader += this.handleBool(ev.SignalIrritable, "1", "0");
                seHeader += this.handleBool(ev.SignalOther, "1", "0");
                seHeader += this.handleBool(ev.SignalReferred, "1", "0");
            }
            else
            {
                seHeader += this.handleBool(false);
                seHeader += this.handleBool(false);
                seHeader += this.handleBool(false);
                seHeader += this.handleBool(false);
                seHeader += this.handleBool(false);
                seHeader += this.handleBool(false);
                seHeader += this.handleBool(false);
            }
            return seHeader;
        }

        /// <summary>
        /// Last section of both forms; all seven signal flags use "1"/"0" here, including for a
        /// null journal, where ev?. yields null values.
        /// </summary>
        public CsvRowData genBarnetsSignalerOgReaktionerCsv(PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject ev)
        {
            var rd = new CsvRowData();
            rd.AddValue("Barnets signaler og reaktioner", this.handleBool(ev?.SignalIA, "1", "0"));
            rd.AddValue("Døgnrytme", this.handleBool(ev?.SignalDayRythm, "1", "0"));
            rd.AddValue("Søvn", this.handleBool(ev?.SignalSleep, "1", "0"));
            rd.AddValue("Uro/Gråd", this.handleBool(ev?.SignalCrying, "1", "0"));
            rd.AddValue("Pirrelig", this.handleBool(ev?.SignalIrritable, "1", "0"));
            rd.AddValue("Andet", this.handleBool(ev?.SignalOther, "1", "0"));
            rd.AddValue("Henvist", this.handleBool(ev?.SignalReferred, "1", "0"));
            return rd;
        }
    }
    
}
