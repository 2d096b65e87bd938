 /*
  * Builds a printable DataTable for a pre-school sight and hearing history. Shared school
  * basic-info columns from FormatHelper come first, followed by the sight and hearing columns.
  * Populate turns one PreSchoolSightHearingDataObject into one appended row. Flags go through
  * FormatHelper.GetString, and the four remark fields are copied unchanged.
  */
 using System.Data;
 using PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema;

 namespace PrireRel.ObdeRa.Print.DataSets {
     public class PreSchoolSightHearingDataTable : DataTable {
         /// <summary>
         /// TableName is preSchoolSightHearingData, and lookups by name must match this exact
         /// string.
         /// </summary>
         public PreSchoolSightHearingDataTable() : base("preSchoolSightHearingData") {
             FormatHelper.CreateSchoolDataBasicInfoColumns(this);

             // Sight and hearing each have two groups: the child's own history with a
             // Bemaerkninger1 remark, then problems in mother, father and siblings with a
             // Bemaerkninger2 remark.
             Columns.Add("SynAnamneseSkelerKonstant", typeof(string));
             Columns.Add("SynAnamneseSkelerVedTraethed", typeof(string));
             Columns.Add("SynAnamneseBriller", typeof(string));
             Columns.Add("SynAnamneseAndet", typeof(string));
             Columns.Add("SynAnamneseBemaerkninger1", typeof(string));
             Columns.Add("SynAnamneseSynsproblemerMor", typeof(string));
             Columns.Add("SynAnamneseSynsproblemerFar", typeof(string));
             Columns.Add("SynAnamneseSynsproblemerSoeskende", typeof(string));
             Columns.Add("SynAnamneseBemaerkninger2", typeof(string));
             Columns.Add("HoerelseAnamneseMellemOereBetaendelse", typeof(string));
             Columns.Add("HoerelseAnamneseDraen", typeof(string));
             Columns.Add("HoerelseAnamneseHoereapparat", typeof(string));
             Columns.Add("HoerelseAnamneseAndet", typeof(string));
             Columns.Add("HoerelseAnamneseBemaerkninger1", typeof(string));
             Columns.Add("HoerelseAnamneseHoereproblemerMor", typeof(string));
             Columns.Add("HoerelseAnamneseHoereproblemerFar", typeof(string));
             Columns.Add("HoerelseAnamneseHoereproblemerSoeskende", typeof(string));
             Columns.Add("HoerelseAnamneseBemaerkninger2", typeof(string));
         }

         /// <summary>
         /// Null adds nothing; otherwise each call adds one new row. The shared part is filled
         /// through FillSchoolDataBasicInfo and the rest by column name.
         /// </summary>
         public void Populate(PreSchoolSightHearingDataObject Obj) {
             if (Obj != null)
             {
                 DataRow dataRow = NewRow();
                 FormatHelper.FillSchoolDataBasicInfo(Obj, dataRow);

                 dataRow["SynAnamneseSkelerKonstant"] = FormatHelper.GetString(Obj.SquintingConstantly);
                 dataRow["SynAnamneseSkelerVedTraethed"] = FormatHelper.GetString(Obj.SquintingWhenTired);
                 dataRow["SynAnamneseBriller"] = FormatHelper.GetString(Obj.UsesGlasses);
                 dataRow["SynAnamneseAndet"] = FormatHelper.GetString(Obj.SightOther);
                 // Remark fields such as SightAnamnesisComments are stored as they are, not
                 // through GetString.
                 dataRow["SynAnamneseBemaerkninger1"] = Obj.SightAnamnesisComments;
                 dataRow["SynAnamneseSynsproblemerMor"] = FormatHelper.GetString(Obj.SightProblemsMother);
                 dataRow["SynAnamneseSynsproblemerFar"] = FormatHelper.GetString(Obj.SightProblemsFather);
                 dataRow["SynAnamneseSynsproblemerSoeskende"] = FormatHelper.GetString(Obj.SightProblemsSiblings);
                 dataRow["SynAnamneseBemaerkninger2"] = Obj.SightProblemsComments;
                 dataRow["HoerelseAnamneseMellemOereBetaendelse"] = FormatHelper.GetString(Obj.MiddleEarInflamation);
                 dataRow["HoerelseAnamneseDraen"] = FormatHelper.GetString(Obj.EarDrain);
                 dataRow["HoerelseAnamneseHoereapparat"] = FormatHelper.GetString(Obj.HearingAid);
                 dataRow["HoerelseAnamneseAndet"] = FormatHelper.GetString(Obj.HearingOther);
                 dataRow["HoerelseAnamneseBemaerkninger1"] = Obj.HearingAnamnesisComments;
                 dataRow["HoerelseAnamneseHoereproblemerMor"] = FormatHelper.GetString(Obj.HearingProblemsMother);
                 dataRow["HoerelseAnamneseHoereproblemerFar"] = FormatHelper.GetString(Obj.HearingProblemsFather);
                 dataRow["HoerelseAnamneseHoereproblemerSoeskende"] = FormatHelper.GetString(Obj.HearingProblemsSiblings);
                 dataRow["HoerelseAnamneseBemaerkninger2"] = Obj.HearingProblemsComments;

                 // Only now is the filled row attached to the table.
                 Rows.Add(dataRow);
             }
         }        
     }
 }
