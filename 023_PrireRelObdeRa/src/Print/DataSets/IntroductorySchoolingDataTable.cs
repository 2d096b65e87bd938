/*
 * Defines a DataTable schema and fills it from one IntroductorySchoolingDataObject, so a report
 * can show the introductory schooling examination as flat named columns. The constructor creates
 * every column once: shared basic-info columns from FormatHelper, then Danish-named columns for
 * the overall, tactile, language and two motor-function sections. Populate then builds one row,
 * writing each column by name from the data object, mostly through FormatHelper conversions. The
 * two methods must be kept in step, because a name used in Populate that the constructor never
 * added throws when assigned.
 */
using System;
using System.Data;
using PrireRel.ObdeRa.Child.BM.IntroductorySchoolingSchema;

namespace PrireRel.ObdeRa.Print.DataSets
{
    /// <summary>
    /// Data Table for the Introductory Schooling data class
    /// </summary>
    class IntroductorySchoolingDataTable : DataTable
    {
        /// <summary>
        /// Construct the schema for the data table
        /// </summary>
        public IntroductorySchoolingDataTable()
            : base("IntroductorySchoolingData")
        {
#region VisitationInfo
            // Columns shared with other school tables come from FormatHelper so the names match
            // what FormatHelper.FillSchoolDataBasicInfo writes in Populate; adding them first
            // keeps them at the front of the column order.
            FormatHelper.CreateSchoolDataBasicInfoColumns(this);
#endregion
            
#region OverallInfo
            // Examination dates are typed DateTime while every flag column is typed String,
            // holding whatever text FormatHelper produces for it.
            this.Columns.Add("OverallUndersoegelsesDato", typeof(System.DateTime));
            this.Columns.Add("OverallKlasseTrin0", typeof(System.String));
            this.Columns.Add("OverallKlasseTrin1", typeof(System.String));
#endregion

#region TaktilInfo
            // Tactile-sense results, one column per item, including whether the child was
            // referred.
            this.Columns.Add("TaktilSansIngenBemaerkning", typeof(System.String));
            this.Columns.Add("TaktilSansIkkeUdfoert", typeof(System.String));
            this.Columns.Add("TaktilSkelne1Punkt", typeof(System.String));
            this.Columns.Add("TaktilSkelne2Punkt", typeof(System.String));
            this.Columns.Add("MaerkeFormer", typeof(System.String));
            this.Columns.Add("TaktilHenvist", typeof(System.String));
#endregion

#region SprogInfo
            // Language observations; each column is filled from a Language* property of the data
            // object in Populate.
            this.Columns.Add("SprogSansIngenBemaerkning", typeof(System.String));
            this.Columns.Add("SprogSansIkkeObserveret", typeof(System.String));
            this.Columns.Add("SprogUdtale", typeof(System.String));
            this.Columns.Add("SprogStammen", typeof(System.String));
            this.Columns.Add("SprogOrdforraad", typeof(System.String));
            this.Columns.Add("SprogStillerSpoergsmaal", typeof(System.String));
            this.Columns.Add("SprogHenvist", typeof(System.String));
#endregion

#region Motorik1Info
            // The two motor-function blocks are parallel but not identical: Motorik1 has an
            // IkkeUdført column, and Motorik2 instead has KlasseAndet and KlasseAndetTekst. Any
            // column added here needs its own assignment in Populate, or it stays DBNull in every
            // row.
            this.Columns.Add("Motorik1UndersoegelsesDato", typeof(System.DateTime));
            this.Columns.Add("Motorik1KlasseTrin0", typeof(System.String));
            this.Columns.Add("Motorik1KlasseTrin1", typeof(System.String));
            this.Columns.Add("Motorik1Individuelt", typeof(System.String));
            this.Columns.Add("Motorik1Gruppe", typeof(System.String));
            this.Columns.Add("Motorik1GruppeTekst", typeof(System.String));
            this.Columns.Add("Motorik1IngenBemaerkninger", typeof(System.String));
            // This name contains a non-ASCII letter, so the string used in Populate must be typed
            // identically for the lookup to find the column.
            this.Columns.Add("Motorik1IkkeUdført", typeof(System.String));
            this.Columns.Add("Motorik1Gang", typeof(System.String));
            this.Columns.Add("Motorik1StaaPaaHoejreBen", typeof(System.String));
            this.Columns.Add("Motorik1KasteBoldHoejreHaand", typeof(System.String));
            this.Columns.Add("Motorik1GribeBold", typeof(System.String));
            this.Columns.Add("Motorik1Hoppe", typeof(System.String));
            this.Columns.Add("Motorik1ValgtHaand", typeof(System.String));
            this.Columns.Add("Motorik1Balance", typeof(System.String));
            this.Columns.Add("Motorik1StaaPaaVenstreBen", typeof(System.String));
            this.Columns.Add("Motorik1KasteBoldVenstreHaand", typeof(System.String));
            this.Columns.Add("Motorik1Haandgreb", typeof(System.String));
            this.Columns.Add("Motorik1Gadedrengeloeb", typeof(System.String));
            this.Columns.Add("Motorik1Henvist", typeof(System.String));
#endregion

#region Motorik2Info
            this.Columns.Add("Motorik2UndersoegelsesDato", typeof(System.DateTime));
            this.Columns.Add("Motorik2KlasseTrin0", typeof(System.String));
            this.Columns.Add("Motorik2KlasseTrin1", typeof(System.String));
            this.Columns.Add("Motorik2KlasseAndet", typeof(System.String));
            this.Columns.Add("Motorik2KlasseAndetTekst", typeof(System.String));
            this.Columns.Add("Motorik2Individuelt", typeof(System.String));
            this.Columns.Add("Motorik2Gruppe", typeof(System.String));
            this.Columns.Add("Motorik2GruppeTekst", typeof(System.String));
            this.Columns.Add("Motorik2IngenBemaerkninger", typeof(System.String));
            this.Columns.Add("Motorik2Gang", typeof(System.String));
            this.Columns.Add("Motorik2StaaPaaHoejreBen", typeof(System.String));
            this.Columns.Add("Motorik2KasteBoldHoejreHaand", typeof(System.String));
            this.Columns.Add("Motorik2GribeBold", typeof(System.String));
            this.Columns.Add("Motorik2Hoppe", typeof(System.String));
            this.Columns.Add("Motorik2ValgtHaand", typeof(System.String));
            this.Columns.Add("Motorik2Balance", typeof(System.String));
            this.Columns.Add("Motorik2StaaPaaVenstreBen", typeof(System.String));
            this.Columns.Add("Motorik2KasteBoldVenstreHaand", typeof(System.String));
            this.Columns.Add("Motorik2Haandgreb", typeof(System.String));
            this.Columns.Add("Motorik2Gadedrengeloeb", typeof(System.String));
            this.Columns.Add("Motorik2Henvist", typeof(System.String));

            // These columns are named after data-object properties rather than in Danish. Populate
            // fills the grade, individual and group ones through GetCheckMark, so the same flags
            // are also available in that second form.
            this.Columns.Add("TactileSensingZeroGrade", typeof(System.String));
            this.Columns.Add("TactileSensingFirstGrade", typeof(System.String));
            this.Columns.Add("TactileSensingIndividual", typeof(System.String));
            this.Columns.Add("TactileSensingGroup", typeof(System.String));
            this.Columns.Add("TactileSensingGroupCount", typeof(System.String));

#endregion
        }

        /// <summary>
        /// Populate the table with a row built from the data object
        /// </summary>
        /// <param name="Obj"></param>
        public void Populate(IntroductorySchoolingDataObject Obj)
        {
            // dt is only another reference to this table; rows are created and added through it.
            DataTable dt = this;
            // A null object leaves the table unchanged: no row is added and no exception is
            // raised.
            if (Obj != null)
            {
                // NewRow returns a row with this table's columns that is not yet part of Rows. Any
                // column not assigned below keeps its DBNull default.
                DataRow dr = dt.NewRow();

                // The shared basic-info fields are written by the same helper used by the other
                // school tables, into the columns created at the start of the constructor.
                FormatHelper.FillSchoolDataBasicInfo(Obj, dr);

                // Dates are assigned directly from the object rather than converted through
                // FormatHelper, matching the DateTime column type.
                dr["OverallUndersoegelsesDato"] = Obj.Visitationdate;
                dr["OverallKlasseTrin0"] = FormatHelper.GetString(Obj.TactileSensingZeroGrade);
                dr["OverallKlasseTrin1"] = FormatHelper.GetString(Obj.TactileSensingFirstGrade);
                dr["TaktilSansIngenBemaerkning"] = FormatHelper.GetString(Obj.TactileSensingNoComments);
                dr["TaktilSansIkkeUdfoert"] = FormatHelper.GetString(Obj.TactileSensingNotCompleted);
                dr["TaktilSkelne1Punkt"] = FormatHelper.GetString(Obj.TactileSensing1PointContact);
                dr["TaktilSkelne2Punkt"] = FormatHelper.GetString(Obj.TactileSensing2PointContact);
                dr["MaerkeFormer"] = FormatHelper.GetString(Obj.TactileSensingShapeContact);
                dr["TaktilHenvist"] = FormatHelper.GetString(Obj.TactileSensingReferral);

                dr["SprogSansIngenBemaerkning"] = FormatHelper.GetString(Obj.LanguageNoComments);
                dr["SprogSansIkkeObserveret"] = FormatHelper.GetString(Obj.LanguageNotObserved);
                dr["SprogUdtale"] = FormatHelper.GetString(Obj.LanguagePronunciation);
                dr["SprogStammen"] = NullableTypes.NullableBoolean.False;
                dr["SprogOrdforraad"] = FormatHelper.GetString(Obj.LanguageVocabulary);
                dr["SprogStillerSpoergsmaal"] = FormatHelper.GetString(Obj.LanguageAsksQuestions);
                dr["SprogHenvist"] = FormatHelper.GetString(Obj.LanguageReferral);
                

                dr["Motorik1UndersoegelsesDato"] = Obj.MotorFunction1ExaminationDate;
                dr["Motorik1KlasseTrin0"] = FormatHelper.GetString(Obj.MotorFunction1ZeroGrade);
                dr["Motorik1KlasseTrin1"] = FormatHelper.GetString(Obj.MotorFunction1FirstGrade);
                dr["Motorik1Individuelt"] = FormatHelper.GetString(Obj.MotorFunction1Individual);
                dr["Motorik1Gruppe"] = FormatHelper.GetString(Obj.MotorFunction1Group);
                // The group count goes in as the object's own value, unlike the neighbouring
                // flags, which pass through FormatHelper.GetString.
                dr["Motorik1GruppeTekst"] = Obj.MotorFunction1GroupCount;
                dr["Motorik1IngenBemaerkninger"] = FormatHelper.GetString(Obj.MotorFunction1NoComments);
                dr["Motorik1IkkeUdført"] = FormatHelper.GetString(Obj.MotorFunction1NotCompleted);
                dr["Motorik1Gang"] = FormatHelper.GetString(Obj.MotorFunction1Walking);
                dr["Motorik1StaaPaaHoejreBen"] = FormatHelper.GetString(Obj.MotorFunction1RightLegStanding);
                dr["Motorik1KasteBoldHoejreHaand"] = FormatHelper.GetString(Obj.MotorFunction1RightHandThrowing);
                dr["Motorik1GribeBold"] = FormatHelper.GetString(Obj.MotorFunction1CatchBall);
                dr["Motorik1Hoppe"] = FormatHelper.GetString(Obj.MotorFunction1Jumping);
                dr["Motorik1ValgtHaand"] = FormatHelper.GetString(Obj.MotorFunction1HandChosen);
                dr["Motorik1Balance"] = FormatHelper.GetString(Obj.MotorFunction1Balance);
                dr["Motorik1StaaPaaVenstreBen"] = FormatHelper.GetString(Obj.MotorFunction1LeftLegStanding);
                dr["Motorik1KasteBoldVenstreHaand"] = FormatHelper.GetString(Obj.MotorFunction1LeftHandThrowing);
                dr["Motorik1Haandgreb"] = FormatHelper.GetString(Obj.MotorFunction1HandGrip);
                dr["Motorik1Gadedrengeloeb"] = FormatHelper.GetString(Obj.MotorFunction1Running);
                dr["Motorik1Henvist"] = FormatHelper.GetString(Obj.MotorFunction1Referral);

                dr["Motorik2UndersoegelsesDato"] = Obj.MotorFunction2ExaminationDate;
                dr["Motorik2KlasseTrin0"] = FormatHelper.GetString(Obj.MotorFunction2ZeroGrade);
                dr["Motorik2KlasseTrin1"] = FormatHelper.GetString(Obj.MotorFunction2FirstGrade);
                dr["Motorik2KlasseAndet"] = FormatHelper.GetString(Obj.MotorFunction2OtherGrade);
                dr["Motorik2KlasseAndetTekst"] = FormatHelper.GetInt(Obj.MotorFunction2OtherGrade);
                dr["Motorik2Individuelt"] = FormatHelper.GetString(Obj.MotorFunction2Individual);
                dr["Motorik2Gruppe"] = FormatHelper.GetString(Obj.MotorFunction2Group);
                dr["Motorik2GruppeTekst"] = Obj.MotorFunction2GroupCount;
                dr["Motorik2IngenBemaerkninger"] = FormatHelper.GetString(Obj.MotorFunction2NoComments);
                dr["Motorik2Gang"] = FormatHelper.GetString(Obj.MotorFunction2Walking);
                dr["Motorik2StaaPaaHoejreBen"] = FormatHelper.GetString(Obj.MotorFunction2RightLegStanding);
                dr["Motorik2KasteBoldHoejreHaand"] = FormatHelper.GetString(Obj.MotorFunction2RightHandThrowing);
                dr["Motorik2GribeBold"] = FormatHelper.GetString(Obj.MotorFunction2CatchBall);
                dr["Motorik2Hoppe"] = FormatHelper.GetString(Obj.MotorFunction2Jumping);
                dr["Motorik2ValgtHaand"] = FormatHelper.GetString(Obj.MotorFunction2HandChosen);
                dr["Motorik2Balance"] = FormatHelper.GetString(Obj.MotorFunction2Balance);
                dr["Motorik2StaaPaaVenstreBen"] = FormatHelper.GetString(Obj.MotorFunction2LeftLegStanding);
                dr["Motorik2KasteBoldVenstreHaand"] = FormatHelper.GetString(Obj.MotorFunction2LeftHandThrowing);
                dr["Motorik2Haandgreb"] = FormatHelper.GetString(Obj.MotorFunction2HandGrip);
                dr["Motorik2Gadedrengeloeb"] = FormatHelper.GetString(Obj.MotorFunction2Running);
                dr["Motorik2Henvist"] = FormatHelper.GetString(Obj.MotorFunction2Referral);

                // GetCheckMark is applied to the same tactile properties that feed other columns
                // through GetString, giving the report a second rendering of each flag.
                dr["TactileSensingZeroGrade"] = FormatHelper.GetCheckMark(Obj.TactileSensingZeroGrade);
                dr["TactileSensingFirstGrade"] = FormatHelper.GetCheckMark(Obj.TactileSensingFirstGrade);
                dr["TactileSensingIndividual"] = FormatHelper.GetCheckMark(Obj.TactileSensingIndividual);
                dr["TactileSensingGroup"] = FormatHelper.GetCheckMark(Obj.TactileSensingGroup);
                // The group count uses GetStringExact rather than GetString.
                dr["TactileSensingGroupCount"] = FormatHelper.GetStringExact(Obj.TactileSensingGroupCount);
                
                // The row joins the table only after every field is set. Each call appends one
                // more row, so calling Populate twice gives two rows.
                dt.Rows.Add(dr);
            }
        }
    }
}
