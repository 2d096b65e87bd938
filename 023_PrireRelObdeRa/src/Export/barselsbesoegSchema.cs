/*
 * Builds the export row for one maternity visit from the child, the visit journal record and the
 * mother's welfare record. It produces either a text line through genSchemaLine or named
 * CsvRowData columns through genSchemaCsv. Each section of the row has a text method and a Csv
 * twin, and both builders call them in the same order, so text positions and CSV columns line up.
 * When a record is null, the text methods write a fixed number of default or empty fields and the
 * Csv methods pass null through ?. to the same helpers, keeping the field count constant. The
 * municipality section looks up child details through DataManagerFactory on every call.
 */
using log4net;
using log4net.Util;
using NullableTypes;
using System.Text;

using PrireRel.ObdeRa.ChildDetails.DL;

using PrireRel.ObdeRa.Child.BM.MaternityVisitSchema;
using PrireRel.ObdeRa.Child.DL;

using PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema;

using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Export
{
    public class barselsbesoegSchema : ExportSchema
    {
        /// <summary>
        /// Version "2" differs from EPDS, while ObdeRaId below is the same "4"; genHeader writes
        /// both in that order.
        /// </summary>
        public static string SchemaVersion
        {
            get { return "2"; }
        }

        public static string SchemaTitel
        {
            get { return "Barselsbesøg"; }
        }

        public static string ObdeRaId
        {
            get { return "4"; }
        }

        /// <summary>
        /// The Append order defines the text layout: visit date and initials, who was present, CPR,
        /// municipality, examination, contact, nutrition, then the mother's condition. Contact
        /// comes before nutrition here, which is not the order the methods are declared in.
        /// genSchemaCsv follows this same order, and reordering one builder without the other
        /// breaks the match between positions and columns.
        /// </summary>
        public string genSchemaLine(ChildObject c, JournalSchemaMaternityVisitDataObject ba, ParentWelfareMotherJournalSchemaDataObject motherWellfare)
        {
            StringBuilder ret = new StringBuilder("");

            ret.Append(genBesoegsDatoAndLogin(ba));
        
            ret.Append(genTilstede(ba));

            ret.Append(genBarnCPR(c));

            ret.Append(genKommuneNr(c));

            ret.Append(genUndersoegelseOgObservationer(ba));

            ret.Append(genKontakt(ba));

            ret.Append(genBarnetsErnaeringOgSpisning(ba));

            ret.Append(genMorsFysiskeTilstand(motherWellfare));

            return ret.ToString();
        }

        /// <summary>
        /// Follows the same section order as genSchemaLine. Each helper returns its own CsvRowData,
        /// which is merged into this row through AddMultiple.
        /// </summary>
        public CsvRowData genSchemaCsv(ChildObject c, JournalSchemaMaternityVisitDataObject ba, ParentWelfareMotherJournalSchemaDataObject motherWellfare)
        {
            CsvRowData data = new CsvRowData();
            data.AddMultiple(genBesoegsDatoAndLoginCsv(ba));
            data.AddMultiple(genTilstedeCsv(ba));
            data.AddMultiple(genBarnCPRCsv(c));
            data.AddMultiple(genKommuneNrCsv(c));
            data.AddMultiple(genUndersoegelseOgObservationerCsv(ba));
            data.AddMultiple(genKontaktCsv(ba));
            data.AddMultiple(genBarnetsErnaeringOgSpisningCsv(ba));
            data.AddMultiple(genMorsFysiskeTilstandCsv(motherWellfare));
            return data;
        }

        /// <summary>
        /// Header is SchemaVersion then ObdeRaId, each followed by separator: "2", separator, "4",
        /// separator.
        /// </summary>
        public string genHeader()
        {
            string h = "" +
                SchemaVersion + separator +
                ObdeRaId + separator;

            return h;
        }

        /// <summary>
        /// With a record, writes the visit date as eight digits in ddMMyyyy form and the initials
        /// GetDentistInitials derives from DocumentedBy, each followed by separator. Without a
        /// record, two bare separators keep both fields in place.
        /// </summary>
        public string genBesoegsDatoAndLogin(JournalSchemaMaternityVisitDataObject ba)
        {
            string temp = "";

            if (ba != null)
            {
                temp += ba.VisitationDate.ToString("ddMMyyyy") + separator;

                temp += GetDentistInitials(ba.DocumentedBy.ToString()) + separator;         
            }
            else
            {
                temp += separator +
                        separator;
            }

            return temp;
        }

        /// <summary>
        /// The keys given here become the CSV column names, so renaming one changes the exported
        /// header. A null record gives empty strings in both columns.
        /// </summary>
        public CsvRowData genBesoegsDatoAndLoginCsv(JournalSchemaMaternityVisitDataObject ba)
        {
            var data = new CsvRowData();

            data.AddValue("VistationDate", ba == null ? string.Empty : ba.VisitationDate.ToString("ddMMyyyy"));
            data.AddValue("Initials", ba == null ? string.Empty : GetDentistInitials(ba.DocumentedBy.ToString()));

            return data;
        }

        /// <summary>
        /// Three presence flags, for mother, father and others, each defaulting to "0" when the
        /// value is missing. A null record is replaced by generateFalse(3), so that count must stay
        /// equal to the number of flags written in the other branch.
        /// </summary>
        public string genTilstede(JournalSchemaMaternityVisitDataObject ba)
        {
            string temp = "";

            if (ba != null)
            {
                temp += handleNullableBoolean(ba.PresentMother, "0");
                temp += handleNullableBoolean(ba.PresentFather, "0");
                temp += handleNullableBoolean(ba.PresentOthers, "0");
            }
            else
            {
                temp += generateFalse(3);
            }

            return temp;
        }

        /// <summary>
        /// ba?. makes every flag null when there is no record, so all three columns take the "0"
        /// default.
        /// </summary>
        public CsvRowData genTilstedeCsv(JournalSchemaMaternityVisitDataObject ba)
        {
            var data = new CsvRowData();

            data.AddValue("Mor", handleNullableBoolean(ba?.PresentMother, "0"));
            data.AddValue("Far", handleNullableBoolean(ba?.PresentFather, "0"));
            data.AddValue("Other", handleNullableBoolean(ba?.PresentOthers, "0"));

            return data;
        }

        public string genKommuneNr(ChildObject c)
        {
            // Only fetched when a child is given. Inside the branch below, a child whose details
            // are not found falls back to the default, as in the CSV form.
            ChildDetailsObject cdo = c == null ? null : (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());

            string temp = "";

            // A child with no HomeCountyCode, or with no details record, falls back to the "999"
            // default. With no child the text field holds only separator, whereas genKommuneNrCsv
            // still writes "999" because cdo is then null.
            if (c != null)
            {
                temp += handleIntNullableValueProper(cdo?.HomeCountyCode, "999");
            }
            else
            {
                temp += separator;
            }

            return temp;
        }

        /// <summary>
        /// Runs its own lookup independently of genKommuneNr, so building both forms for the same
        /// child queries the data manager twice. A null result from GetObjectByID casts to null and
        /// leads to the "999" default.
        /// </summary>
        public CsvRowData genKommuneNrCsv(ChildObject c)
        {
            ChildDetailsObject cdo = c == null ? null : (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            var data = new CsvRowData();
            data.AddValue("KommuneNr", handleIntNullableValueProper(cdo?.HomeCountyCode, "999"));
            return data;
        }

        /// <summary>
        /// A null child leaves the CPR empty but still writes separator, so the field position is
        /// kept.
        /// </summary>
        public string genBarnCPR(ChildObject c)
        {
            string temp = "";

            if (c != null)
            {
                temp += handleString(c.Cpr, "");
            }

            temp += separator;

            return temp;
        }

        public CsvRowData genBarnCPRCsv(ChildObject c)
        {
            var data = new CsvRowData();
            data.AddValue("CPR", handleString(c?.Cpr, ""));
            return data;
        }

        /// <summary>
        /// Writes thirteen fields: the no-comments flag through handleNullableBoolean with default
        /// "0", then twelve findings through handleBooleanNullable100. generateFalse(13) stands in
        /// for all thirteen when there is no record. Adding or removing a finding means changing
        /// that count and the Csv twin as well.
        /// </summary>
        public string genUndersoegelseOgObservationer(JournalSchemaMaternityVisitDataObject ba)
        {
            string temp = "";

            if (ba != null)
            {
                temp += handleNullableBoolean(ba.ExAndObsNoComments, "0");
                temp += handleBooleanNullable100(ba.ExAndObsCyanotic);
                temp += handleBooleanNullable100(ba.ExAndObsMottled);
                temp += handleBooleanNullable100(ba.ExAndObsIcteric);
                temp += handleBooleanNullable100(ba.ExAndObsSearchReflex);
                temp += handleBooleanNullable100(ba.ExAndObsCleft);
                temp += handleBooleanNullable100(ba.ExAndObsTightTongues);
                temp += handleBooleanNullable100(ba.ExAndObsSkin);
                temp += handleBooleanNullable100(ba.ExAndObsNavel);
                temp += handleBooleanNullable100(ba.ExAndObsUrination);
                temp += handleBooleanNullable100(ba.ExAndObsStool);
                temp += handleBooleanNullable100(ba.ExAndObsOther);
                temp += handleBooleanNullable100(ba.ExAndObsReferred);
            }
            else
            {
                temp += generateFalse(13);
            }

            return temp;
        }

        /// <summary>
        /// Column keys repeat the property names, in the same order as the text form, so the
        /// thirteen columns line up with the thirteen text fields.
        /// </summary>
        public CsvRowData genUndersoegelseOgObservationerCsv(JournalSchemaMaternityVisitDataObject ba)
        {
            var data = new CsvRowData();

            data.AddValue("ExAndObsNoComments", handleNullableBoolean(ba?.ExAndObsNoComments, "0"));
            data.AddValue("ExAndObsCyanotic", handleBooleanNullable100(ba?.ExAndObsCyanotic));
            data.AddValue("ExAndObsMottled", handleBooleanNullable100(ba?.ExAndObsMottled));
            data.AddValue("ExAndObsIcteric", handleBooleanNullable100(ba?.ExAndObsIcteric));
            data.AddValue("ExAndObsSearchReflex", handleBooleanNullable100(ba?.ExAndObsSearchReflex));
            data.AddValue("ExAndObsCleft", handleBooleanNullable100(ba?.ExAndObsCleft));
            data.AddValue("ExAndObsTightTongues", handleBooleanNullable100(ba?.ExAndObsTightTongues));
            data.AddValue("ExAndObsSkin", handleBooleanNullable100(ba?.ExAndObsSkin));
            data.AddValue("ExAndObsNavel", handleBooleanNullable100(ba?.ExAndObsNavel));
            data.AddValue("ExAndObsUrination", handleBooleanNullable100(ba?.ExAndObsUrination));
            data.AddValue("ExAndObsStool", handleBooleanNullable100(ba?.ExAndObsStool));
            data.AddValue("ExAndObsOther", handleBooleanNullable100(ba?.ExAndObsOther));
            data.AddValue("ExAndObsReferred", handleBooleanNullable100(ba?.ExAndObsReferred));

            return data;
        }

        /// <summary>
        /// Writes eight fields: the no-comments flag defaulting to "0", then seven nutrition
        /// findings. generateFalse(8) must match that count for a missing record.
        /// </summary>
        public string genBarnetsErnaeringOgSpisning(JournalSchemaMaternityVisitDataObject ba)
        {
            string temp = "";

            if (ba != null)
            {
                temp += handleNullableBoolean(ba.NutritionNoComments, "0");
                temp += handleBooleanNullable100(ba.NutritionAdditionMme);
                temp += handleBooleanNullable100(ba.NutritionOnlyMme);
                temp += handleBooleanNullable100(ba.NutritionFeedingTechnique);
                temp += handleBooleanNullable100(ba.NutritionMealFrequency);
                temp += handleBooleanNullable100(ba.NutritionRegurgigation);
                temp += handleBooleanNullable100(ba.NutritionOther);
                temp += handleBooleanNullable100(ba.NutritionReferred);
            }
            else
            {
                temp += generateFalse(8);
            }

            return temp;
        }

        /// <summary>
        /// The same eight values as the text form, with a null record handled through ba?.
        /// </summary>
        public CsvRowData genBarnetsErnaeringOgSpisningCsv(JournalSchemaMaternityVisitDataObject ba)
        {
            var data = new CsvRowData();

            data.AddValue("NutritionNoComments", handleNullableBoolean(ba?.NutritionNoComments, "0"));
            data.AddValue("NutritionAdditionMme", handleBooleanNullable100(ba?.NutritionAdditionMme));
            data.AddValue("NutritionOnlyMme", handleBooleanNullable100(ba?.NutritionOnlyMme));
            data.AddValue("NutritionFeedingTechnique", handleBooleanNullable100(ba?.NutritionFeedingTechnique));
            data.AddValue("NutritionMealFrequency", handleBooleanNullable100(ba?.NutritionMealFrequency));
            data.AddValue("NutritionRegurgigation", handleBooleanNullable100(ba?.NutritionRegurgigation));
            data.AddValue("NutritionOther", handleBooleanNullable100(ba?.NutritionOther));
            data.AddValue("NutritionReferred", handleBooleanNullable100(ba?.NutritionReferred));

            return data;
        }

        /// <summary>
        /// Reads the separate mother welfare record, not the visit record, despite the shared
        /// parameter name. Writes twelve fields, the no-comments flag plus eleven findings, and
        /// generateFalse(12) covers them when the record is null.
        /// </summary>
        public string genMorsFysiskeTilstand(ParentWelfareMotherJournalSchemaDataObject ba)
        {
            string temp = "";

            if (ba != null)
            {
                temp += handleNullableBoolean(ba.MothersHealthNoComments, "0");
                temp += handleBooleanNullable100(ba.MothersHealthCrackedNipples);
                temp += handleBooleanNullable100(ba.MothersHealthBreastTenderness);
                temp += handleBooleanNullable100(ba.MothersHealthEarlierBreastfeedingProblems);
                temp += handleBooleanNullable100(ba.MothersHealthBreastSurgery);
                temp += handleBooleanNullable100(ba.MothersHealthSectio);
                temp += handleBooleanNullable100(ba.MothersHealthBleeding);
                temp += handleBooleanNullable100(ba.MothersHealthRupture);
                temp += handleBooleanNullable100(ba.MothersHealthPain);
                temp += handleBooleanNullable100(ba.MothersHealthPrecipitates);
                temp += handleBooleanNullable100(ba.MothersHealthOther);
                temp += handleBooleanNullable100(ba.MothersHealthReferred);
            }
            else
            {
                temp += generateFalse(12);
            }

            return temp;
        }

        /// <summary>
        /// Twelve columns in the text form's order. A null welfare record yields the defaults, as
        /// it does for the visit sections.
        /// </summary>
        public CsvRowData genMorsFysiskeTilstandCsv(ParentWelfareMotherJournalSchemaDataObject ba)
        {
            var data = new CsvRowData();

            data.AddValue("MothersHealthNoComments", handleNullableBoolean(ba?.MothersHealthNoComments, "0"));
            data.AddValue("MothersHealthCrackedNipples", handleBooleanNullable100(ba?.MothersHealthCrackedNipples));
            data.AddValue("MothersHealthBreastTenderness", handleBooleanNullable100(ba?.MothersHealthBreastTenderness));
            data.AddValue("MothersHealthEarlierBreastfeedingProblems", handleBooleanNullable100(ba?.MothersHealthEarlierBreastfeedingProblems));
            data.AddValue("MothersHealthBreastSurgery", handleBooleanNullable100(ba?.MothersHealthBreastSurgery));
            data.AddValue("MothersHealthSectio", handleBooleanNullable100(ba?.MothersHealthSectio));
            data.AddValue("MothersHealthBleeding", handleBooleanNullable100(ba?.MothersHealthBleeding));
            data.AddValue("MothersHealthRupture", handleBooleanNullable100(ba?.MothersHealthRupture));
            data.AddValue("MothersHealthPain", handleBooleanNullable100(ba?.MothersHealthPain));
            data.AddValue("MothersHealthPrecipitates", handleBooleanNullable100(ba?.MothersHealthPrecipitates));
            data.AddValue("MothersHealthOther", handleBooleanNullable100(ba?.MothersHealthOther));
            data.AddValue("MothersHealthReferred", handleBooleanNullable100(ba?.MothersHealthReferred));

            return data;
        }

        /// <summary>
        /// Writes six fields: the no-comments flag defaulting to "0", then five contact findings.
        /// generateFalse(6) replaces them for a missing record.
        /// </summary>
        public string genKontakt(JournalSchemaMaternityVisitDataObject ba)
        {
            string temp = "";

            if (ba != null)
            {
                temp += handleNullableBoolean(ba.ContactNoComments, "0");
                temp += handleBooleanNullable100(ba.ContactLax);
                temp += handleBooleanNullable100(ba.ContactQuivers);
                temp += handleBooleanNullable100(ba.ContactReactionOnStimuli);
                temp += handleBooleanNullable100(ba.ContactOther);
                temp += handleBooleanNullable100(ba.ContactReferred);
            }
            else
            {
                temp += generateFalse(6);
            }

            return temp;
        }

        /// <summary>
        /// Six columns matching the text form. This section is placed before nutrition in both row
        /// builders.
        /// </summary>
        public CsvRowData genKontaktCsv(JournalSchemaMaternityVisitDataObject ba)
        {
            var data = new CsvRowData();

            data.AddValue("ContactNoComments", handleNullableBoolean(ba?.ContactNoComments, "0"));
            data.AddValue("ContactLax", handleBooleanNullable100(ba?.ContactLax));
            data.AddValue("ContactQuivers", handleBooleanNullable100(ba?.ContactQuivers));
            data.AddValue("ContactReactionOnStimuli", handleBooleanNullable100(ba?.ContactReactionOnStimuli));
            data.AddValue("ContactOther", handleBooleanNullable100(ba?.ContactOther));
            data.AddValue("ContactReferred", handleBooleanNullable100(ba?.ContactReferred));

            return data;
        }
    }
}
