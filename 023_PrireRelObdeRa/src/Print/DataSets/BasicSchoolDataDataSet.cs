/*
 * Turns one basic-school-data record into a single-row table for printing. BasicSchoolDataDataSet
 * wraps one BasicSchoolDataTable: its parameterless constructor creates the table, and the record
 * constructor chains to it and then calls Populate, which copies each field into the column of
 * matching meaning. Yes/no answers are split over separate string columns filled through
 * FormatHelper.GetString, and free text goes in unchanged. Each change-status question has three
 * DateTime columns for its dates. A null record leaves the table with no row.
 */
using System.Data;
using PrireRel.ObdeRa.Child.BM.BasicSchoolDataSchema;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Print.DataSets
{
    class BasicSchoolDataDataSet : System.Data.DataSet
    {
        /// <summary>
        /// Kept as a field so the record constructor can fill the table it created without
        /// searching Tables by name.
        /// </summary>
        private BasicSchoolDataTable dt;

        public BasicSchoolDataDataSet()
            : base("BasicSchoolData")
        {
            dt = new BasicSchoolDataTable();

            this.Tables.Add(dt);
        }

        /// <summary>
        /// Chaining to this() makes sure dt exists before Populate runs; a null Obj gives a data
        /// set whose table is empty.
        /// </summary>
        public BasicSchoolDataDataSet(BasicSchoolDataObject Obj)
            : this()
        {
            dt.Populate(Obj);
        }
    }

    /// <summary>
    /// Columns are declared here and filled in Populate, which refers to each one by its exact
    /// name, so a rename must be made in both places.
    /// </summary>
    class BasicSchoolDataTable : System.Data.DataTable
    {
        public BasicSchoolDataTable()
            : base("basicSchoolData")
        {
            DataTable dataTable = this;

            // Dates use DateTime columns, while answers, free text, class level and heights are
            // stored as strings.
            dataTable.Columns.Add("Oprettet", typeof(System.DateTime));
            dataTable.Columns.Add("OprettetDato", typeof(string));
            dataTable.Columns.Add("AendretDato", typeof(System.DateTime));
            dataTable.Columns.Add("AendretAf", typeof(string));

            dataTable.Columns.Add("Klasse", typeof(string));

            // Each answer option gets its own column instead of one shared value column; Populate
            // fills each from the matching flag through FormatHelper.GetString.
            dataTable.Columns.Add("FritidsOrdningJa", typeof(string));
            dataTable.Columns.Add("FritidsOrdningNej", typeof(string));
            dataTable.Columns.Add("FritidsOrdningHvilkenTekst", typeof(string));

            dataTable.Columns.Add("BorHosBeggeSammen", typeof(string));
            dataTable.Columns.Add("BorHosMor", typeof(string));
            dataTable.Columns.Add("BorHosFar", typeof(string));
            dataTable.Columns.Add("BorHosBeggePaaSkift", typeof(string));
            dataTable.Columns.Add("BorHosSammenBragtFamilie", typeof(string));
            dataTable.Columns.Add("BorHosAndet", typeof(string));
            dataTable.Columns.Add("BorHosAndetTekst", typeof(string));
            // A change question is stored as one answer column plus three DateTime columns for up
            // to three dates. The same pattern repeats for custody, allergy, handicap or disease,
            // and medicine.
            dataTable.Columns.Add("AendringerIFamilieStatus", typeof(string));
            dataTable.Columns.Add("AendringerIFamilieStatusDato1", typeof(System.DateTime));
            dataTable.Columns.Add("AendringerIFamilieStatusDato2", typeof(System.DateTime));
            dataTable.Columns.Add("AendringerIFamilieStatusDato3", typeof(System.DateTime));

            dataTable.Columns.Add("MyndighedFælles", typeof(string));
            dataTable.Columns.Add("MyndighedMor", typeof(string));
            dataTable.Columns.Add("MyndighedFar", typeof(string));
            dataTable.Columns.Add("AendringerIMyndighed", typeof(string));
            dataTable.Columns.Add("AendringerIMyndighedDato1", typeof(System.DateTime));
            dataTable.Columns.Add("AendringerIMyndighedDato2", typeof(System.DateTime));
            dataTable.Columns.Add("AendringerIMyndighedDato3", typeof(System.DateTime));

            dataTable.Columns.Add("BorMedRygerJa", typeof(string));
            dataTable.Columns.Add("BorMedRygerNej", typeof(string));

            dataTable.Columns.Add("BarnetHarAllergiJa", typeof(string));
            dataTable.Columns.Add("BarnetHarAllergiNej", typeof(string));
            dataTable.Columns.Add("BarnetHarAllergivedIkke", typeof(string));
            dataTable.Columns.Add("BarnetHarAllergiJaTekst", typeof(string));
            dataTable.Columns.Add("BarnetHarEksemJa", typeof(string));
            dataTable.Columns.Add("BarnetHarEksemNej", typeof(string));

            dataTable.Columns.Add("AllergiAendringerEfterFørsteKontakt", typeof(string));
            dataTable.Columns.Add("AllergiAendringerEfterFørsteKontaktDato1", typeof(System.DateTime));
            dataTable.Columns.Add("AllergiAendringerEfterFørsteKontaktDato2", typeof(System.DateTime));
            dataTable.Columns.Add("AllergiAendringerEfterFørsteKontaktDato3", typeof(System.DateTime));

            dataTable.Columns.Add("HandikapEllerSygdomJa", typeof(string));
            dataTable.Columns.Add("HandikapEllerSygdomNej", typeof(string));
            dataTable.Columns.Add("HandikapEllerSygdomJaTekst", typeof(string));
            dataTable.Columns.Add("HandikapEllerSygdomAendringerEfterFørsteKontakt", typeof(string));
            dataTable.Columns.Add("HandikapEllerSygdomAendringerEfterFørsteKontaktDato1", typeof(System.DateTime));
            dataTable.Columns.Add("HandikapEllerSygdomAendringerEfterFørsteKontaktDato2", typeof(System.DateTime));
            dataTable.Columns.Add("HandikapEllerSygdomAendringerEfterFørsteKontaktDato3", typeof(System.DateTime));

            dataTable.Columns.Add("MedicinJa", typeof(string));
            dataTable.Columns.Add("MedicinNej", typeof(string));
            dataTable.Columns.Add("MedicinJaTekst", typeof(string));
            dataTable.Columns.Add("MedicinAendringerEfterFørsteKontakt", typeof(string));
            dataTable.Columns.Add("MedicinAendringerEfterFørsteKontaktDato1", typeof(System.DateTime));
            dataTable.Columns.Add("MedicinAendringerEfterFørsteKontaktDato2", typeof(System.DateTime));
            dataTable.Columns.Add("MedicinAendringerEfterFørsteKontaktDato3", typeof(System.DateTime));

            dataTable.Columns.Add("MorHøjde", typeof(string));
            dataTable.Columns.Add("FarHøjde", typeof(string));
        }

        /// <summary>
        /// Adds at most one row per call: nothing happens when Obj is null, otherwise every field
        /// is copied and the row is added at the end. Calling it twice adds two rows.
        /// </summary>
        public void Populate(BasicSchoolDataObject Obj)
        {
            if (Obj != null)
            {
                DataRow row = this.NewRow();

                // The last change is taken from Documented, and the person who made it appears as
                // initials produced by FormatHelper from DocumentedBy.
                row["AendretDato"] = Obj.Documented;
                row["AendretAf"] = FormatHelper.GetDentistInitials(Obj.DocumentedBy);
                row["Klasse"] = Obj.ClassLevel;
                // Flags are converted by FormatHelper.GetString, while free text such as
                // RecreationSchemeWhich is copied unchanged.
                row["FritidsOrdningJa"] = FormatHelper.GetString(Obj.RecreationSchemeYes);
                row["FritidsOrdningNej"] = FormatHelper.GetString(Obj.RecreationSchemeNo);
                row["FritidsOrdningHvilkenTekst"] = Obj.RecreationSchemeWhich;
                row["BorHosBeggeSammen"] = FormatHelper.GetString(Obj.LivesAtBothBiologicalParents);
                row["BorHosMor"] = FormatHelper.GetString(Obj.LivesAtMother);
                row["BorHosFar"] = FormatHelper.GetString(Obj.LivesAtFather);
                row["BorHosBeggePaaSkift"] = FormatHelper.GetString(Obj.LivesAtMotherAndFatherInTurn);
                row["BorHosSammenBragtFamilie"] = FormatHelper.GetString(Obj.LivesAtJoinedFamily);
                row["BorHosAndet"] = FormatHelper.GetString(Obj.LivesAtOther);
                row["BorHosAndetTekst"] = Obj.LivesAtOtherWhoSpec;

                row["AendringerIFamilieStatus"] = FormatHelper.GetString(Obj.LivesAtChangedFamilyStatus);
                // The three dates are copied straight from the record without going through
                // FormatHelper.
                row["AendringerIFamilieStatusDato1"] = Obj.LivesAtChangedFamilyStatus1;
                row["AendringerIFamilieStatusDato2"] = Obj.LivesAtChangedFamilyStatus2;
                row["AendringerIFamilieStatusDato3"] = Obj.LivesAtChangedFamilyStatus3;

                row["MyndighedFælles"] = FormatHelper.GetString(Obj.CustodyJoint);
                row["MyndighedMor"] = FormatHelper.GetString(Obj.CustodyMother);
                row["MyndighedFar"] = FormatHelper.GetString(Obj.CustodyFather);
                row["AendringerIMyndighed"] = FormatHelper.GetString(Obj.CustodyChangedStatus);
                row["AendringerIMyndighedDato1"] = Obj.CustodyChangedStatus1;
                row["AendringerIMyndighedDato2"] = Obj.CustodyChangedStatus2;
                row["AendringerIMyndighedDato3"] = Obj.CustodyChangedStatus3;

                row["BorMedRygerJa"] = FormatHelper.GetString(Obj.LivesWithSmokingParentsYes);
                row["BorMedRygerNej"] = FormatHelper.GetString(Obj.LivesWithSmokingParentsNo);

                // Allergy has three options (yes, no and don't know) plus a text naming the
                // allergy.
                row["BarnetHarAllergiJa"] = FormatHelper.GetString(Obj.ChildAllergyYes);
                row["BarnetHarAllergiNej"] = FormatHelper.GetString(Obj.ChildAllergyNo);
                row["BarnetHarAllergivedIkke"] = FormatHelper.GetString(Obj.ChildAllergyDoNotKnow);
                row["BarnetHarAllergiJaTekst"] = Obj.ChildAllergyWhich;
                row["BarnetHarEksemJa"] = FormatHelper.GetString(Obj.ChildEczemaYes);
                row["BarnetHarEksemNej"] = FormatHelper.GetString(Obj.ChildEczemaNo);

                row["AllergiAendringerEfterFørsteKontakt"] = FormatHelper.GetString(Obj.ChildAllergyChangedStatus);
                row["AllergiAendringerEfterFørsteKontaktDato1"] = Obj.ChildAllergyChangedStatus1;
                row["AllergiAendringerEfterFørsteKontaktDato2"] = Obj.ChildAllergyChangedStatus2;
                row["AllergiAendringerEfterFørsteKontaktDato3"] = Obj.ChildAllergyChangedStatus3;

                row["HandikapEllerSygdomJa"] = FormatHelper.GetString(Obj.ChildHandicapDiseasesYes);
                row["HandikapEllerSygdomNej"] = FormatHelper.GetString(Obj.ChildHandicapDiseasesNo);
                row["HandikapEllerSygdomJaTekst"] = Obj.ChildHandicapDiseasesWhich;
                row["HandikapEllerSygdomAendringerEfterFørsteKontakt"] = FormatHelper.GetString(Obj.HandicapDiseasesChangedStatus);
                row["HandikapEllerSygdomAendringerEfterFørsteKontaktDato1"] = Obj.HandicapDiseasesChangedStatus1;
                row["HandikapEllerSygdomAendringerEfterFørsteKontaktDato2"] = Obj.HandicapDiseasesChangedStatus2;
                row["HandikapEllerSygdomAendringerEfterFørsteKontaktDato3"] = Obj.HandicapDiseasesChangedStatus3;

                row["MedicinJa"] = FormatHelper.GetString(Obj.ChildGetsMedicineRegularlyYes);
                row["MedicinNej"] = FormatHelper.GetString(Obj.ChildGetsMedicineRegularlyNo);
                row["MedicinJaTekst"] = Obj.ChildGetsMedicineRegularlyWhich;
                row["MedicinAendringerEfterFørsteKontakt"] = FormatHelper.GetString(Obj.ChildGetsMedicineRegularlyChangedStatus);
                row["MedicinAendringerEfterFørsteKontaktDato1"] = Obj.ChildGetsMedicineRegularlyChangedStatus1;
                row["MedicinAendringerEfterFørsteKontaktDato2"] = Obj.ChildGetsMedicineRegularlyChangedStatus2;
                row["MedicinAendringerEfterFørsteKontaktDato3"] = Obj.ChildGetsMedicineRegularlyChangedStatus3;

                // Heights are assigned unchanged to the string columns.
                row["MorHøjde"] = Obj.HeightMother;
                row["FarHøjde"] = Obj.HeightFather;

                // The row joins the table only after every column is set, so an exception partway
                // through leaves the table unchanged.
                this.Rows.Add(row);
            }
        }
    }
}
