/*
 * Builds one parent's master-data export record in two parallel forms: a separator-joined text
 * line (genSchemaLine) and a CsvRowData row (genSchemaCsv). Both look up the child's details by
 * ChildId, then add the parent's CPR, origin fields, and education and health fields, in that
 * order. Each text helper has a CSV counterpart that emits the same fields in the same order.
 * genSchemaHeader builds the leading fields separately.
 */
using System;
using System.Text;

using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Print.DataSets;
using PrireRel.Data;
using PrireRel.General;

namespace PrireRel.ObdeRa.Export {
    /// <summary>
    /// Stamdata skema for forælder.
    /// </summary>
    public class stamdataForaelderSchema : ExportSchema {
        /// <summary>
        /// Returnere typen at denne schema, som er brug til Skema identifikation
        /// </summary>
        public String SchemaVersion {
            get {
                return "2.1";
            }
        }

        /// <summary>
        /// Returnere Titel at denne schema, som er brug til Skema beskrivelse
        /// </summary>
        public String SchemaTitel {
            get {
                return "Forælder Stamdata";
            }
        }

        /// <summary>
        /// Returnere ObdeRa ID
        /// </summary>
        public static String ObdeRaId {
            get {
                // Static constant that genSchemaHeader writes as the second header field.
                return "1"; //ObdeRa
            }
        }

        /// <summary>
        /// Method for generating Schema Line
        /// </summary>
        /// <param name="c">Barnet</param>
        /// <param name="parent">Forælder</param>
        /// <returns>Schema Line</returns>
        public string genSchemaLine(ChildObject c, ParentObject parent) {
            // c is dereferenced here without a null check, unlike genSchemaHeader. The fetched
            // details object is passed on to genForaelderData for the mother or father disease and
            // allergy fields.
            ChildDetailsObject childDetails = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());

            StringBuilder result = new StringBuilder("");
            // Every text helper ends each field it writes with separator, so the three parts are
            // joined directly with no separator between them.
            result.Append(genForaeldreCPR(parent));
            result.Append(genForaelderOprindelse(parent));
            result.Append(genForaelderData(parent, childDetails, c));
           
            return result.ToString();
        }

        /// <summary>
        /// Method for generating Schema Line
        /// </summary>
        /// <param name="c">Barnet</param>
        /// <param name="parent">Forælder</param>
        /// <returns>Schema Line</returns>
        public CsvRowData genSchemaCsv(ChildObject c, ParentObject parent)
        {
            // Same details lookup as the text line, so both outputs draw on the same data.
            ChildDetailsObject childDetails = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());

            CsvRowData csvRowData = new CsvRowData();
            // AddMultiple takes the helper rows in turn, so the CSV column order follows the text
            // line: CPR, origin, then education and health.
            csvRowData.AddMultiple(genForaeldreCPRCsv(parent));
            csvRowData.AddMultiple(genForaelderOprindelseCsv(parent));
            csvRowData.AddMultiple(genForaelderDataCsv(parent, childDetails, c));

            return csvRowData;
        }

        /// <summary>
        /// Method for generating Schema Header
        /// </summary>
        /// <param name="c">Barnet</param>
        /// <returns>Schema Header</returns>
        public String genSchemaHeader(ChildObject c) {
            // A null child gives null details, and the residence field below falls back to a fixed
            // value.
            ChildDetailsObject childDetails = c != null ? (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString()) : null;

            String result = "";
            // The header always starts with "2" and then ObdeRaId, each followed by the separator,
            // before the residence code.
            result += "2" + separator; //Nærhed
            result += ObdeRaId + separator; //Implementering/egen institution/it-platform
            if (c != null) {
                // Passes the child's home county code, or null when no details were found, with
                // "0" and 4 as the other arguments.
                result += handleIntNullableValueProper(childDetails?.HomeCountyCode, "0",  4); //Bopæl
            } else {
                // With no child, the residence field is the literal "0000" followed by separator.
                result += "0000" + separator;
            }
            return result;
        }

        /// <summary>
        /// Gives the child's trimmed CPR plus separator, or only separator when Cpr is null, so the
        /// field is empty but still counted. A null child gives an empty string, so no field is
        /// written at all.
        /// </summary>
        public String genChildCpr(ChildObject c) {
            StringBuilder result = new StringBuilder("");
            if (c != null) {
                if (c.Cpr != null) {
                    result.Append(c.Cpr.Trim());
                    result.Append(separator);
                } else {
                    result.Append(separator);
                }
            }
            return result.ToString();
        }

        /// <summary>
        /// Forældre cpr
        /// </summary>
        /// <param name="parent"></param>
        /// <returns></returns>
        public string genForaeldreCPR(ParentObject parent) {
            // A null parent still produces one field (an empty value plus separator), which keeps
            // later positions aligned.
            bool hasParent = false;
            if (parent != null) {
                hasParent = true;
            }
            String result = "";
            if (hasParent) { //CPR.01
                // A null Cpr on a present parent concatenates as an empty string, giving the same
                // empty field as a missing parent; unlike genChildCpr, the value is not trimmed.
                result += parent.Cpr;
            }
            result += separator;

            return result;
        }

        /// <summary>
        /// Forældre cpr
        /// </summary>
        /// <param name="parent"></param>
        /// <returns></returns>
        public CsvRowData genForaeldreCPRCsv(ParentObject parent)
        {
            CsvRowData csvRowData = new CsvRowData();
            // The column is named "csv", and the value is null both when the parent is missing and
            // when its Cpr is null.
            csvRowData.AddValue("csv", parent?.Cpr);
            return csvRowData;
        }

        /// <summary>
        /// Forældre Oprindelse
        /// </summary>
        /// <param name="parent">Forælder</param>
        /// <returns>Oprindelse</returns>
        public string genForaelderOprindelse(ParentObject parent) {
            // Writes five fields: country name, language, and three 0/1 flags. For a null parent
            // nothing at all is written, unlike genForaeldreCPR, so the line has five fewer
            // fields.
            StringBuilder result = new StringBuilder("");
            bool hasParent = false;
            if (parent != null) {
                hasParent = true;
            }
            if (hasParent) { //Stamdata forælder 5..7
                CountryObject countryOfBirth = null;
                if (parent.Citizenship != null) {
                    // The citizenship value is used as the key into the country data manager; the
                    // name of the country found is written as the first field.
                    countryOfBirth = (CountryObject)DataManagerFactory.countryDataManager.GetObjectByID(parent.Citizenship.Value.ToString());
                }
                // If there is no citizenship, or the lookup returns null, the country field is
                // left empty but its separator is still written.
                if (countryOfBirth != null) {
                    result.Append(countryOfBirth.CountryName + separator);
                } else {
                    result.Append(separator);
                }
                if (parent.NativeLanguage != null) {
                    result.Append(FormatHelper.GetLanguage(parent.NativeLanguage) + separator);
                } else {
                    result.Append(separator);
                }
                // The three flags are exclusive: FirstGeneration gives "1", "0", "0";
                // SecondGeneration gives "0", "1", "0"; Refugee gives "0", "0", "1". Any other
                // value gives all zeros.
                if (parent.ImmigrantFirstGeneration == ParentObject.enumEthnicity.FirstGeneration) {
                    result.Append("1" + separator + "0" + separator + "0" + separator);
                } else if (parent.ImmigrantFirstGeneration == ParentObject.enumEthnicity.SecondGeneration) {
                    result.Append("0" + separator + "1" + separator + "0" + separator);
                } else if (parent.ImmigrantFirstGeneration == ParentObject.enumEthnicity.Refugee) {
                    result.Append("0" + separator + "0" + separator + "1" + separator);
                } else {
                    result.Append("0" + separator + "0" + separator + "0" + separator);
                }
            }
            return result.ToString();
        }

        /// <summary>
        /// Forældre Oprindelse
        /// </summary>
        /// <param name="parent">Forælder</param>
        /// <returns>Oprindelse</returns>
        public CsvRowData genForaelderOprindelseCsv(ParentObject parent)
        {
            CsvRowData row = new CsvRowData();

            // Unlike the text version, all five values are always added, even for a null parent: a
            // null country name, an empty language, and three "0" flags.
            CountryObject countryOfBirth = null;
            if (parent?.Citizenship != null)
            {
                countryOfBirth = (CountryObject)DataManagerFactory.countryDataManager.GetObjectByID(parent.Citizenship.Value.ToString());
            }
            row.AddValue("fødeland", countryOfBirth?.CountryName);

            string sprog = string.Empty;
            if (parent != null && parent.NativeLanguage != null)
            {
                sprog = FormatHelper.GetLanguage(parent.NativeLanguage);
            }
            row.AddValue("sprog", sprog);

            // Each flag is "1" only when the parent exists and its ImmigrantFirstGeneration equals
            // that flag's enum value, matching the one-hot output of the text version.
            row.AddValue("Indvandrer 1. generatio", parent != null && parent.ImmigrantFirstGeneration == ParentObject.enumEthnicity.FirstGeneration ? "1" : "0");
            row.AddValue("efterkommer", parent != null && parent.ImmigrantFirstGeneration == ParentObject.enumEthnicity.SecondGeneration ? "1" : "0");
            row.AddValue("flygtning", parent != null && parent.ImmigrantFirstGeneration == ParentObject.enumEthnicity.Refugee ? "1" : "0");

            return row;
        }

        /// <summary>
        /// Forældre uddannelser
        /// </summary>
        /// <param name="parent">Forælder</param>
        /// <param name="cd">Barnets cd</param>
        /// <param name="c">Barnet</param>
        /// <returns>Forældre uddannelser</returns>
        public string genForaelderData(ParentObject parent, ChildDetailsObject cd, ChildObject c) {
            // A null parent yields an empty string. Otherwise three education fields are always
            // written, and the disease and allergy fields are written only if RelationHelper
            // identifies the parent as the child's mother or father.
            StringBuilder result = new StringBuilder("");
            bool hasParent = false;
            if (parent != null) {
                hasParent = true;
            }
            if (hasParent) {
                // Each education value goes through handleChoices with the same fixed arguments
                // "1", "2", "0", "0", as all five fields in this method do.
                result.Append(handleChoices(parent.education10gradeOrLower, "1", "2", "0", "0"));
                result.Append(handleChoices(parent.educationUpperSecondarySchool, "1", "2", "0", "0"));
                result.Append(handleChoices(parent.VocationalTraining, "1", "2", "0", "0"));
                // The mother check runs first, so the mother's fields win if both checks hold. A
                // parent who is neither gets no disease field, which shortens the line by one
                // field.
                if (PrireRel.ObdeRa.Relation.DL.RelationHelper.IsMotherToChild(parent, c)) {
                    result.Append(handleChoices(cd.DiseaseMother, "1", "2", "0", "0"));
                } else if (PrireRel.ObdeRa.Relation.DL.RelationHelper.IsFatherToChild(parent, c)) {
                    result.Append(handleChoices(cd.DiseaseFather, "1", "2", "0", "0"));
                }
                // The relation is checked again for the allergy field, with the same mother-first
                // order and the same omission when neither relation applies.
                if (PrireRel.ObdeRa.Relation.DL.RelationHelper.IsMotherToChild(parent, c)) {
                    result.Append(handleChoices(cd.AllergiesMother, "1", "2", "0", "0"));
                } else if (PrireRel.ObdeRa.Relation.DL.RelationHelper.IsFatherToChild(parent, c)) {
                    result.Append(handleChoices(cd.AllergiesFather, "1", "2", "0", "0"));
                }
            }
            return result.ToString();
        }

        public CsvRowData genForaelderDataCsv(ParentObject parent, ChildDetailsObject cd, ChildObject c)
        {
            CsvRowData row = new CsvRowData();

            // Like genForaelderData, nothing is added for a null parent; otherwise parent and cd
            // are used directly.
            if (parent == null) {
                return row;
            }
            // The three education values are added under fixed column names, with the same
            // handleChoices arguments as the text line.
            row.AddValue("education 10 grade", handleChoices(parent.education10gradeOrLower, "1", "2", "0", "0"));
            row.AddValue("education Upper 2nd School", handleChoices(parent.educationUpperSecondarySchool, "1", "2", "0", "0"));
            row.AddValue("education Vocational training", handleChoices(parent.VocationalTraining, "1", "2", "0", "0"));

            // Mother is checked before father, as in the text version. If neither relation holds,
            // no Diseases value is added, so this row has fewer columns than rows for a mother or
            // father.
            if (PrireRel.ObdeRa.Relation.DL.RelationHelper.IsMotherToChild(parent, c))
            {
                row.AddValue("Diseases", handleChoices(cd.DiseaseMother, "1", "2", "0", "0"));
            }
            else if (PrireRel.ObdeRa.Relation.DL.RelationHelper.IsFatherToChild(parent, c))
            {
                row.AddValue("Diseases", handleChoices(cd.DiseaseFather, "1", "2", "0", "0"));
            }

            // The allergy column follows the same rule, so a parent with no mother or father
            // relation lacks both the Diseases and the Allergies columns.
            if (PrireRel.ObdeRa.Relation.DL.RelationHelper.IsMotherToChild(parent, c))
            {
                row.AddValue("Allergies", handleChoices(cd.AllergiesMother, "1", "2", "0", "0"));
            }
            else if (PrireRel.ObdeRa.Relation.DL.RelationHelper.IsFatherToChild(parent, c))
            {
                row.AddValue("Allergies", handleChoices(cd.AllergiesFather, "1", "2", "0", "0"));
            }

            return row;
        }
    }
}
