/*
 * Builds one delimited line of changed or new base data for a school journal from a child, its
 * child-details record and a BasicSchoolDataObject. A header with version, id, CPR and county code
 * comes first, followed by sections in a fixed order. Groups of yes/no flags are collapsed into a
 * single numeric code by handle2boolnullable, handle3boolnullable and handle4boolnullable, and
 * "changed status" groups write a 1/0 flag followed by date fields. When an input is null, a
 * branch writes literal ';'-ended placeholders with as many fields as the populated branch, so
 * later fields keep their positions.
 */
using System.Text;

using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Child.DL;
using NullableTypes;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Child.BM.BasicSchoolDataSchema;

namespace PrireRel.ObdeRa.Export
{
    public class stamdataSkolejournalSchema : ExportSchema
    {

        public string SchemaVersion { get { return "1"; } }
        public string SchemaTitel { get { return "Ændrede og nye stamdata til skolejournalen"; } }
        public static string ObdeRaId { get {return "4"; } }

        /// <summary>
        /// Appends the sections in output order, with genForaeldreErhverv called once for the
        /// mother and then once for the father.
        /// </summary>
        public string genSchemaLine(ChildObject c, BasicSchoolDataObject bsd, ParentObject mother, ParentObject father)
        {
            StringBuilder sb = new StringBuilder("");

            sb.Append(genSchemaHeader(c));

            sb.Append(genFritidsordning(bsd));

            sb.Append(genForaeldreErhverv(mother));
            sb.Append(genForaeldreErhverv(father));

            sb.Append(genFamiliestatusOgForaeldremyndighed(bsd));

            sb.Append(genRygning(bsd));

            sb.Append(genSygdomOgHandicapIFamilien(c));

            sb.Append(genAllergi(bsd, c));

            sb.Append(genHandicapOgSygdommeHosBarnet(bsd));

            sb.Append(genMedicin(bsd));

            return sb.ToString();
        }

        //Skole Journal Start På de ændrede og nye stamdata

        public string genSchemaHeader(ChildObject c)
        {
            // The details record is fetched only for a non-null child. The schema version and id
            // are written before the child is checked, so they appear even when c is null.
            PrireRel.ObdeRa.ChildDetails.DL.ChildDetailsObject cd = c == null ? null :
                (PrireRel.ObdeRa.ChildDetails.DL.ChildDetailsObject)PrireRel.ObdeRa.Data.DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());

            string sb = "";

            //Schema version
            sb += SchemaVersion + separator;

            sb += ObdeRaId + separator;

            //CPR
            if (c != null)
            {
                if (c.Cpr != null)
                {
                    sb += c.Cpr;
                }
                sb += separator;
                // cd?. passes null to the helper when no details record was returned.
                sb += handleIntNullableValueProper(cd?.HomeCountyCode, "", 4);

            }
            else
            {
                // A null child gives empty CPR and county fields.
                sb += separator;
                sb += separator;
            }
            return sb;
        }

        /// <summary>
        /// Yields 1 for yes, 2 for no, and 0 when neither flag is set or bsd is null.
        /// </summary>
        public string genFritidsordning(BasicSchoolDataObject bsd)
        {
            string r = "0" + separator;

            if (bsd != null)
            {
                r = handle2boolnullable(bsd.RecreationSchemeYes, bsd.RecreationSchemeNo);
            }

            return r;
        }

        public string genForaeldreErhverv(ParentObject parent)
        {
            return new StringBuilder("").ToString();
        }

        public string genFamiliestatusOgForaeldremyndighed(BasicSchoolDataObject bsd)
        {
            StringBuilder sb = new StringBuilder("");

            if (bsd != null)
            {
                // Residence code: 1 both biological parents, 2 mother, 3 father, 4 alternating.
                // For example, LivesAtMother true alone gives "2".
                sb.Append(handle4boolnullable(bsd.LivesAtBothBiologicalParents, bsd.LivesAtMother, bsd.LivesAtFather, bsd.LivesAtMotherAndFatherInTurn));
                sb.Append(handle2boolnullable(bsd.LivesAtJoinedFamily, bsd.LivesAtOther));

                // When a family-status change is marked, writes 1 and two trimmed dates; otherwise
                // writes 0 and two empty fields.
                if (bsd.LivesAtChangedFamilyStatus.IsTrue)
                {
                    sb.Append("1" + separator);
                    sb.Append(handleDateTimeTrim(bsd.LivesAtChangedFamilyStatus1));
                    sb.Append(handleDateTimeTrim(bsd.LivesAtChangedFamilyStatus2));
                }
                else
                {
                    sb.Append("0" + separator);
                    sb.Append(";;");
                }

                sb.Append(handle3boolnullable(bsd.CustodyJoint, bsd.CustodyMother, bsd.CustodyFather));

                if (bsd.CustodyChangedStatus.IsTrue)
                {

                    sb.Append("1" + separator);
                    sb.Append(handleDateTimeTrim(bsd.CustodyChangedStatus1));
                    sb.Append(handleDateTimeTrim(bsd.CustodyChangedStatus2));
                }
                else
                {
                    sb.Append("0" + separator);
                    sb.Append(";;");
                }
             }
             else
             {
                // Null fallback of nine fields: residence 0, joint family 0, change flag 0 with
                // two empty dates, custody 0, and custody change flag 0 with two empty dates.
                sb.Append("0;0;0;;;0;0;;;");
             }

            return sb.ToString();
        }

        /// <summary>
        /// Smoking at home: 1 yes, 2 no, 0 unset or no data.
        /// </summary>
        public string genRygning(BasicSchoolDataObject bsd)
        {
            string r = "0" + separator;

            if (bsd != null)
            {
                r = handle2boolnullable(bsd.LivesWithSmokingParentsYes, bsd.LivesWithSmokingParentsNo);
            }

            return r;
        }

        public string genSygdomOgHandicapIFamilien(ChildObject c)
        {
            PrireRel.ObdeRa.ChildDetails.DL.ChildDetailsObject cd = c == null ? null : (PrireRel.ObdeRa.ChildDetails.DL.ChildDetailsObject)PrireRel.ObdeRa.Data.DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());

            StringBuilder sb = new StringBuilder("");

            if (c != null)
            {
                sb.Append(handleChoices(cd.DiseaseMother, "1", "2", "0", "0"));
                sb.Append(handleChoices(cd.DiseaseFather, "1", "2", "0", "0"));
                sb.Append(handleChoices(cd.DiseaseSiblings, "1", "2", "0", "0"));
            }
            else
            {
                // A null child writes three zero fields, one each for mother, father and siblings.
                sb.Append("0;0;0;");
            }
            return sb.ToString();
        }

        /// <summary>
        /// Writes three family-allergy fields, then the child's allergy code, eczema code, and a
        /// change flag with three dates. The nested fallbacks keep the total at nine fields.
        /// </summary>
        public string genAllergi(BasicSchoolDataObject bsd, ChildObject c)
        {
            PrireRel.ObdeRa.ChildDetails.DL.ChildDetailsObject cd = c == null ? null : (PrireRel.ObdeRa.ChildDetails.DL.ChildDetailsObject)PrireRel.ObdeRa.Data.DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());

            StringBuilder sb = new StringBuilder("");

            if (c != null)
            {
                sb.Append(handleChoices(cd.AllergiesMother, "1", "2", "3", "0"));
                sb.Append(handleChoices(cd.AllergiesFather, "1", "2", "3", "0"));
                sb.Append(handleChoices(cd.AllergiesSiblings, "1", "2", "3", "0"));

                if (bsd != null)
                {
                    sb.Append(handle3boolnullable(bsd.ChildAllergyYes, bsd.ChildAllergyNo, bsd.ChildAllergyDoNotKnow));
                    sb.Append(handle2boolnullable(bsd.ChildEczemaYes, bsd.ChildEczemaNo));

                    // IsNull is tested first, so a null status goes to the else branch before the
                    // boolean test is evaluated.
                    if (
                    !(bsd.ChildAllergyChangedStatus).IsNull &&
                    bsd.ChildAllergyChangedStatus
                    )
                    {
                        sb.Append("1" + separator);
                        sb.Append(handleDateTimeTrim(bsd.ChildAllergyChangedStatus1));
                        sb.Append(handleDateTimeTrim(bsd.ChildAllergyChangedStatus2));
                        sb.Append(handleDateTimeTrim(bsd.ChildAllergyChangedStatus3));
                    }
                    else
                    {
                        // Flag 0 followed by three empty date fields.
                        sb.Append("0;;;;");
                    }
                }
                else
                {
                    // With no school data: allergy 0, eczema 0, change flag 0, and three empty
                    // dates.
                    sb.Append("0;0;0;;;;");
                }
            }
            else
            {
                // With no child, the six code fields are 0, followed by three empty date fields.
                sb.Append("0;0;0;0;0;0;;;;");
            }
            return sb.ToString();
        }

        /// <summary>
        /// Writes the yes/no code and then a change flag with three dates, five fields in either
        /// branch.
        /// </summary>
        public string genHandicapOgSygdommeHosBarnet(BasicSchoolDataObject bsd)
        {
            StringBuilder sb = new StringBuilder("");

            if (bsd != null)
            {
                sb.Append(handle2boolnullable(bsd.ChildHandicapDiseasesYes, bsd.ChildHandicapDiseasesNo));

                if (
                !(bsd.HandicapDiseasesChangedStatus).IsNull &&
                bsd.HandicapDiseasesChangedStatus
                )
                {
                    sb.Append("1" + separator);
                    sb.Append(handleDateTimeTrim(bsd.HandicapDiseasesChangedStatus1));
                    sb.Append(handleDateTimeTrim(bsd.HandicapDiseasesChangedStatus2));
                    sb.Append(handleDateTimeTrim(bsd.HandicapDiseasesChangedStatus3));
                }
                else
                {
                    sb.Append("0" + separator);
                    sb.Append(separator);
                    sb.Append(separator);
                    sb.Append(separator);
                }
            }
            else
            {
                // No school data: code 0, flag 0, and three empty date fields.
                sb.Append("0" + separator);
                sb.Append("0" + separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
            }

            return sb.ToString();
        }

        public string genMedicin(BasicSchoolDataObject bsd)
        {
            StringBuilder sb = new StringBuilder("");

            if (bsd != null)
            {
                // Medicine code 1 yes, 2 no, followed by a change flag and three dates.
                sb.Append(handle2boolnullable(bsd.ChildGetsMedicineRegularlyYes, bsd.ChildGetsMedicineRegularlyNo));

                if (
                !(bsd.ChildGetsMedicineRegularlyChangedStatus).IsNull &&
                bsd.ChildGetsMedicineRegularlyChangedStatus
                )
                {
                    sb.Append("1" + separator);
                    sb.Append(handleDateTimeTrim(bsd.ChildGetsMedicineRegularlyChangedStatus1));
                    sb.Append(handleDateTimeTrim(bsd.ChildGetsMedicineRegularlyChangedStatus2));
                    sb.Append(handleDateTimeTrim(bsd.ChildGetsMedicineRegularlyChangedStatus3));

                }
                else
                {
                    sb.Append("0;;;;");
                }
            }
            else
            {
                // No school data: code 0, flag 0, and three empty date fields.
                sb.Append("0;0;;;;");

            }

            return sb.ToString();
        }

        /// <summary>
        /// Each true flag overwrites the result, so the last true one wins. For example, bool1 and
        /// bool3 true give "3" + separator, and no true flag gives "0" + separator.
        /// </summary>
        private string handle4boolnullable(NullableBoolean bool1, NullableBoolean bool2, NullableBoolean bool3, NullableBoolean bool4)
        {
            string r = "0" + separator;

            if (bool1.IsTrue)
                r = "1" + separator;

            if (bool2.IsTrue)
                r = "2" + separator;

            if (bool3.IsTrue)
                r = "3" + separator;

            if (bool4.IsTrue)
                r = "4" + separator;

            return r;
        }

        /// <summary>
        /// Same last-true-wins rule with codes 1–3, but the separator is added once at the return.
        /// </summary>
        private string handle3boolnullable(NullableBoolean bool1, NullableBoolean bool2, NullableBoolean bool3)
        {
            string r = "0";

            if (bool1.IsTrue)
                r = "1";

            if (bool2.IsTrue)
                r = "2";

            if (bool3.IsTrue)
                r = "3";

            return r + separator;
        }

        /// <summary>
        /// Returns 1 for bool1, 2 for bool2 (bool2 wins if both are true), and 0 otherwise, each
        /// followed by separator.
        /// </summary>
        public string handle2boolnullable(NullableBoolean bool1, NullableBoolean bool2)
        {
            string r = "0" + separator;

            if (bool1.IsTrue)
                r = "1" + separator;

            if (bool2.IsTrue)
                r = "2" + separator;

            return r;
        }

        //Skole Journal Slut
    }
}
