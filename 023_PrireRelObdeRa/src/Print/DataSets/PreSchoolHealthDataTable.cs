/*
 * Builds a DataTable for the pre-school health examination and fills it with one row per
 * PreSchoolHealthDataObject passed to Populate. The constructor adds FormatHelper's shared
 * basic-info columns, then Danish-named String and DateTime columns grouped by who was present,
 * the child's mood at home and in school, physical activity, meals, the parent-child relation and
 * observations of the child. Populate copies the object's properties into those columns by name,
 * converting flags with FormatHelper.GetString and copying free-text comments unchanged. Column
 * names in both methods must match exactly, or the assignment throws.
 */
using System;
using System.Data;
using PrireRel.ObdeRa.Child.BM.PreSchoolHealthSchema;

namespace PrireRel.ObdeRa.Print.DataSets
{
    /// <summary>
    /// Data Table for the Pre School Health data class
    /// </summary>
    class PreSchoolHealthDataTable : DataTable
    {
        /// <summary>
        /// Creates the table with the name "PreSchoolHealthData" and its full column schema; rows
        /// are added only by Populate.
        /// </summary>
        public PreSchoolHealthDataTable()
            : base("PreSchoolHealthData")
        {
#region VisitationInfo
            // df refers to this same table, so columns added through df and through the helper all
            // land in one schema.
            PreSchoolHealthDataTable df = this;
            // Shared columns come first, so they lead the column order and match what
            // FillSchoolDataBasicInfo writes later.
            FormatHelper.CreateSchoolDataBasicInfoColumns(this);

            df.Columns.Add("UndersoegelsesDato", typeof(System.DateTime));
            df.Columns.Add("TilStedeMor", typeof(System.String));
            df.Columns.Add("TilStedeFar", typeof(System.String));
            df.Columns.Add("TilStedeAndre", typeof(System.String));
            df.Columns.Add("TilStedeBarnAlene", typeof(System.String));
            df.Columns.Add("Klasse", typeof(System.String));

            // Two four-step mood scales, one for the child in general and one in school, each step
            // stored as its own column.
            df.Columns.Add("BarnMegetGlad", typeof(System.String));
            df.Columns.Add("BarnGlad", typeof(System.String));
            df.Columns.Add("BarnMidtIMellem", typeof(System.String));
            df.Columns.Add("BarnIkkeGlad", typeof(System.String));

            df.Columns.Add("BarnISkolenMegetGlad", typeof(System.String));
            df.Columns.Add("BarnISkolenGlad", typeof(System.String));
            df.Columns.Add("BarnISkolenMidtIMellem", typeof(System.String));
            df.Columns.Add("BarnISkolenIkkeGlad", typeof(System.String));

            df.Columns.Add("FysiskAktivitetIngenBemaerkninger", typeof(System.String));
            df.Columns.Add("FysiskAktivitetMindreEndEnTime", typeof(System.String));
            // Bemaerkninger columns hold free text, which Populate copies straight from the
            // object.
            df.Columns.Add("FysiskBemaerkninger", typeof(System.String));
            df.Columns.Add("FysiskAktivitetHenvist", typeof(System.String));

            df.Columns.Add("MadIngenBemaerkninger", typeof(System.String));
            df.Columns.Add("MadMorgenmad", typeof(System.String));
            df.Columns.Add("MadFrugtGroent", typeof(System.String));
            df.Columns.Add("MadFrokost", typeof(System.String));
            df.Columns.Add("MadMaelk", typeof(System.String));
            df.Columns.Add("MadMellemaaltider", typeof(System.String));
            df.Columns.Add("MadTidPaaSkolen", typeof(System.String));
            df.Columns.Add("MadSukkerSlik", typeof(System.String));
            df.Columns.Add("MadSoedeDrikke", typeof(System.String));
            df.Columns.Add("MadAndet", typeof(System.String));
            df.Columns.Add("MadHenvist", typeof(System.String));
            df.Columns.Add("MadBemaerkninger", typeof(System.String));

            df.Columns.Add("RelationIngenBemaerkninger", typeof(System.String));
            df.Columns.Add("RelationKontaktSamspil", typeof(System.String));
            df.Columns.Add("RelationFysiskOmsorg", typeof(System.String));
            df.Columns.Add("RelationPsykiskOmsorg", typeof(System.String));
            df.Columns.Add("RelationAndet", typeof(System.String));
            df.Columns.Add("RelationHenvist", typeof(System.String));
            df.Columns.Add("RelationBemaerkninger", typeof(System.String));

            df.Columns.Add("ObservationIngenBemaerkninger", typeof(System.String));
            df.Columns.Add("ObservationTrist", typeof(System.String));
            df.Columns.Add("ObservationStille", typeof(System.String));
            df.Columns.Add("ObservationUroligUkoncentreret", typeof(System.String));
            df.Columns.Add("ObservationHygiejne", typeof(System.String));
            df.Columns.Add("ObservationManglendenOejenkontakt", typeof(System.String));
            df.Columns.Add("ObservationKontaktSoegende", typeof(System.String));
            df.Columns.Add("ObservationAndet", typeof(System.String));
            df.Columns.Add("ObservationHenvist", typeof(System.String));
            df.Columns.Add("ObservationBemaerkninger", typeof(System.String));
#endregion

        }

        /// <summary>
        /// Adds one row built from Obj; columns without an assignment below stay DBNull in that
        /// row.
        /// </summary>
        public void Populate(PreSchoolHealthDataObject Obj)
        {
            // With a null object the method returns without adding a row.
            if (Obj != null)
            {
                // The new row carries this table's schema but is detached until Rows.Add at the
                // end.
                DataRow dr = NewRow();

                FormatHelper.FillSchoolDataBasicInfo(Obj, dr);

                // The visitation date is assigned as is, matching the column's DateTime type.
                dr["UndersoegelsesDato"] = Obj.PreSchoolHealthVisitationDate;
                dr["TilStedeMor"] = FormatHelper.GetString(Obj.MotherPresent);
                dr["TilStedeFar"] = FormatHelper.GetString(Obj.FatherPresent);
                dr["TilStedeAndre"] = FormatHelper.GetString(Obj.OthersPresent);
                dr["TilStedeBarnAlene"] = FormatHelper.GetString(Obj.ChildAlone);

                dr["BarnMegetGlad"] = FormatHelper.GetString(Obj.ChildMostlyFeelVeryHappy);
                dr["BarnGlad"] = FormatHelper.GetString(Obj.ChildMostlyFeelHappy);
                dr["BarnMidtIMellem"] = FormatHelper.GetString(Obj.ChildMostlyFeelNeutral);
                dr["BarnIkkeGlad"] = FormatHelper.GetString(Obj.ChildMostlyFeelUnhappy);

                dr["BarnISkolenMegetGlad"] = FormatHelper.GetString(Obj.ChildInSchoolMostlyFeelVeryHappy);
                dr["BarnISkolenGlad"] = FormatHelper.GetString(Obj.ChildInSchoolMostlyFeelHappy);
                dr["BarnISkolenMidtIMellem"] = FormatHelper.GetString(Obj.ChildInSchoolMostlyFeelNeutral);
                dr["BarnISkolenIkkeGlad"] = FormatHelper.GetString(Obj.ChildInSchoolMostlyFeelUnhappy);

                dr["FysiskAktivitetIngenBemaerkninger"] = FormatHelper.GetString(Obj.PhysicalActivityNoComments);
                dr["FysiskAktivitetMindreEndEnTime"] = FormatHelper.GetString(Obj.PhysicalActivityLessThanAnHour);
                // Comment text is copied without FormatHelper, unlike the flags around it.
                dr["FysiskBemaerkninger"] = Obj.PhysicalActivityComments;
                dr["FysiskAktivitetHenvist"] = FormatHelper.GetString(Obj.PhysicalActivityReferral);

                dr["MadIngenBemaerkninger"] = FormatHelper.GetString(Obj.MealNoComments);
                dr["MadMorgenmad"] = FormatHelper.GetString(Obj.MealBreakfast);
                dr["MadFrugtGroent"] = FormatHelper.GetString(Obj.MealFruitVegetables);
                dr["MadFrokost"] = FormatHelper.GetString(Obj.MealLunch);
                dr["MadMaelk"] = FormatHelper.GetString(Obj.MealMilk);
                dr["MadMellemaaltider"] = FormatHelper.GetString(Obj.MealInBetweenMeal);
                dr["MadTidPaaSkolen"] = FormatHelper.GetString(Obj.MealEatAtSchool);
                dr["MadSukkerSlik"] = FormatHelper.GetString(Obj.MealSweets);
                dr["MadSoedeDrikke"] = FormatHelper.GetString(Obj.MealSoftDrinks);
                dr["MadAndet"] = FormatHelper.GetString(Obj.MealOther);
                dr["MadBemaerkninger"] = Obj.MealComments;
                // Assignments go by column name, so their order here need not follow the order in
                // which the constructor added the columns.
                dr["MadHenvist"] = FormatHelper.GetString(Obj.MealReferral);

                dr["RelationIngenBemaerkninger"] = FormatHelper.GetString(Obj.ParentChildRelationNoComments);
                dr["RelationKontaktSamspil"] = FormatHelper.GetString(Obj.ParentChildRelationContact);
                dr["RelationFysiskOmsorg"] = FormatHelper.GetString(Obj.ParentChildRelationPhysicalCare);
                dr["RelationPsykiskOmsorg"] = FormatHelper.GetString(Obj.ParentChildRelationMentalCare);
                dr["RelationAndet"] = FormatHelper.GetString(Obj.ParentChildRelationOther);
                dr["RelationHenvist"] = FormatHelper.GetString(Obj.ParentChildRelationReferral);
                dr["RelationBemaerkninger"] = Obj.ParentChildRelationComments;

                dr["ObservationIngenBemaerkninger"] = FormatHelper.GetString(Obj.ChildObservationNoComments);
                dr["ObservationTrist"] = FormatHelper.GetString(Obj.ChildObservationSad);
                dr["ObservationStille"] = FormatHelper.GetString(Obj.ChildObservationIntroverted);
                dr["ObservationUroligUkoncentreret"] = FormatHelper.GetString(Obj.ChildObservationDisruptive);
                dr["ObservationHygiejne"] = FormatHelper.GetString(Obj.ChildObservationHygiene);
                dr["ObservationManglendenOejenkontakt"] = FormatHelper.GetString(Obj.ChildObservationLackingEyeContact);
                dr["ObservationKontaktSoegende"] = FormatHelper.GetString(Obj.ChildObservationSeekingContact);
                dr["ObservationAndet"] = FormatHelper.GetString(Obj.ChildObservationOther);
                dr["ObservationBemaerkninger"] = FormatHelper.GetString(Obj.ChildObservationComments);
                dr["ObservationHenvist"] = FormatHelper.GetString(Obj.ChildObservationReferral);
                
                // Appending only after all fields are set means the table never holds a
                // half-filled row; repeated calls add further rows.
                Rows.Add(dr);
            }           
        }
    }
}
