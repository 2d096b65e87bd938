 /*
  * Turns one eight-to-ten-month visit journal object into rows of a DataTable. The constructor
  * fixes the column set, and Populate copies the object's fields into a new row by column name.
  * Flag fields pass through FormatHelper.GetString and the documenting person through
  * FormatHelper.GetDentistInitials. Free-text remarks, the title and the two dates are stored as
  * they come. Populate relies on the constructor having created every column it names, so the two
  * lists have to be edited together.
  */
 using System.Data;
 using PrireRel.ObdeRa.Child.BM.EightToTenMonthVisitSchema;

 namespace PrireRel.ObdeRa.Print.DataSets {

   /// <summary>
   /// A DataTable whose schema is built once in the constructor and holds no other state of its
   /// own. Populate adds its rows, one per call.
   /// </summary>
   public class EightToTenMonthVisitDataTable : DataTable {
     /// <summary>
     /// The string passed to base becomes TableName. Anything that finds this table by name, such
     /// as a DataSet lookup, has to use exactly this spelling, including the lower-case first
     /// letter.
     /// </summary>
     public EightToTenMonthVisitDataTable() : base("eightToTenMonthVisit") {
       // Documented and Visitationsdato are the only two DateTime columns. Every other column is
       // typed string, so values written to them are held as text.
       Columns.Add("Documented", typeof (System.DateTime));
       Columns.Add("DocumentedBy", typeof (string));
       Columns.Add("ErnaeringOgSpisning_Andet", typeof(string));
       Columns.Add("ErnaeringOgSpisning_Henvist", typeof(string));
       Columns.Add("ErnaeringOgSpisning_DrikkerIkkeAfKop", typeof(string));
       Columns.Add("ErnaeringOgSpisning_IngenBemaerkninger", typeof(string));
       Columns.Add("ErnaeringOgSpisning_ProblemerMedSpisningen", typeof(string));
       // A few columns carry English names (NutritionNotUsingSpoon, ParentSiblings,
       // DifferentiatingParentsOthers) among the Danish ones. Renaming any column means changing
       // the matching string in Populate too, because rows are filled by name.
       Columns.Add("NutritionNotUsingSpoon", typeof(string));
       Columns.Add("ErnaeringOgSpisning_UdelukkendeModermaelk", typeof(string));
       Columns.Add("ErnaeringOgSpisningBemaerkning", typeof(string));
       Columns.Add("KontaktMedBarnet_Henvist", typeof(string));
       Columns.Add("KontaktMedBarnet_IngenBemaerkninger", typeof(string));
       Columns.Add("KontaktMedBarnetBemaerkning", typeof(string));
       Columns.Add("KontaktOgSamspil_AktiviteterEfterBarnetsBehov", typeof(string));
       Columns.Add("KontaktOgSamspil_Andet", typeof(string));
       Columns.Add("KontaktOgSamspil_BarnetsPasningOgPleje", typeof(string));
       Columns.Add("KontaktOgSamspil_Henvist", typeof(string));
       Columns.Add("KontaktOgSamspil_SoeskendesReaktioner", typeof(string));
       Columns.Add("KontaktOgSamspil_IngenBemaerkninger", typeof(string));
       Columns.Add("ParentSiblings", typeof(string));
       Columns.Add("KontaktOgSamspil_SignalerOgFoelelsesMaessigeBehov", typeof(string));
       Columns.Add("KontaktOgSamspilBemaerkning", typeof(string));
       Columns.Add("SchemaTitel", typeof(string));
       Columns.Add("SidenSidst_IngenBemaerkninger", typeof(string));
       Columns.Add("SidenSidstBemaerkning", typeof(string));
       Columns.Add("SignalerOgReaktioner_Andet", typeof(string));
       Columns.Add("DifferentiatingParentsOthers", typeof(string));
       Columns.Add("SignalerOgReaktioner_DoegnRytme", typeof(string));
       Columns.Add("SignalerOgReaktioner_Henvist", typeof(string));
       Columns.Add("SignalerOgReaktioner_IngenBemaerkninger", typeof(string));
       Columns.Add("SignalerOgReaktioner_Pirrelig", typeof(string));
       Columns.Add("SignalerOgReaktioner_Soevn", typeof(string));
       Columns.Add("SignalerOgReaktioner_Trist", typeof(string));
       Columns.Add("SignalerOgReaktioner_UroGraad", typeof(string));
       Columns.Add("SignalerOgReaktionerBemaerkning", typeof(string));
       Columns.Add("TilstedeVedVisitationAndre", typeof(string));
       Columns.Add("TilstedeVedVisitationFar", typeof(string));
       Columns.Add("TilstedeVedVisitationMor", typeof(string));
       Columns.Add("UsOgObs_Henvist", typeof(string));
       Columns.Add("UsOgObs_IngenBemaerkninger", typeof(string));
       Columns.Add("UsOgObsBemaerkning", typeof(string));
       Columns.Add("Visitationsdato", typeof(System.DateTime));
     }

     /// <summary>
     /// Adds one row built from ettObj, and a null argument leaves the table as it was. Each call
     /// appends another row and nothing clears earlier ones, so calling it twice with the same
     /// object yields two identical rows.
     /// </summary>
     public void Populate(JournalSchemaEightToTenMonthVisitDataObject ettObj) {
       if (ettObj != null) {
         // NewRow gives a detached row with this table's columns. It does not appear in Rows until
         // the Add at the end, so an exception part-way through leaves no half-filled row in the
         // table.
         DataRow dataRow = NewRow();
         // Assigned straight into a DateTime column, so the value has to be a DateTime or
         // convertible to one, or the DataRow indexer throws.
         dataRow["Documented"] = ettObj.Documented;
         // The entry's author goes through GetDentistInitials instead of GetString, the only field
         // here handled that way.
         dataRow["DocumentedBy"] = FormatHelper.GetDentistInitials(ettObj.DocumentedBy);
         dataRow["ErnaeringOgSpisning_Andet"] = FormatHelper.GetString(ettObj.ErnaeringOgSpisning_Andet);
         dataRow["ErnaeringOgSpisning_Henvist"] = FormatHelper.GetString(ettObj.ErnaeringOgSpisning_Henvist);
         dataRow["ErnaeringOgSpisning_DrikkerIkkeAfKop"] = FormatHelper.GetString(ettObj.ErnaeringOgSpisning_DrikkerIkkeAfKop);
         dataRow["ErnaeringOgSpisning_IngenBemaerkninger"] = FormatHelper.GetString(ettObj.ErnaeringOgSpisning_IngenBemaerkninger);
         dataRow["ErnaeringOgSpisning_ProblemerMedSpisningen"] = FormatHelper.GetString(ettObj.ErnaeringOgSpisning_ProblemerMedSpisningen);
         dataRow["NutritionNotUsingSpoon"] = FormatHelper.GetString(ettObj.NutritionNotUsingSpoon);
         // Remark fields, whose names end in Bemaerkning, are copied as they are without
         // FormatHelper, unlike the flag fields around them.
         dataRow["ErnaeringOgSpisningBemaerkning"] = ettObj.ErnaeringOgSpisningBemaerkning;
         dataRow["KontaktMedBarnet_Henvist"] = FormatHelper.GetString(ettObj.KontaktMedBarnet_Henvist);
         dataRow["KontaktMedBarnet_IngenBemaerkninger"] = FormatHelper.GetString(ettObj.KontaktMedBarnet_IngenBemaerkninger);
         dataRow["KontaktMedBarnetBemaerkning"] = ettObj.KontaktMedBarnetBemaerkning;
         dataRow["KontaktOgSamspil_AktiviteterEfterBarnetsBehov"] = FormatHelper.GetString(ettObj.KontaktOgSamspil_AktiviteterEfterBarnetsBehov);
         dataRow["KontaktOgSamspil_Andet"] = FormatHelper.GetString(ettObj.KontaktOgSamspil_Andet);
         dataRow["KontaktOgSamspil_BarnetsPasningOgPleje"] = FormatHelper.GetString(ettObj.KontaktOgSamspil_BarnetsPasningOgPleje);
         dataRow["KontaktOgSamspil_Henvist"] = FormatHelper.GetString(ettObj.KontaktOgSamspil_Henvist);
         dataRow["KontaktOgSamspil_IngenBemaerkninger"] = FormatHelper.GetString(ettObj.KontaktOgSamspil_IngenBemaerkninger);
         dataRow["KontaktOgSamspil_Andet"] = FormatHelper.GetString(ettObj.KontaktOgSamspil_Andet);
         dataRow["KontaktOgSamspil_BarnetsPasningOgPleje"] = FormatHelper.GetString(ettObj.KontaktOgSamspil_BarnetsPasningOgPleje);
         dataRow["KontaktOgSamspil_Henvist"] = FormatHelper.GetString(ettObj.KontaktOgSamspil_Henvist);
         dataRow["KontaktOgSamspil_SoeskendesReaktioner"] = FormatHelper.GetString(ettObj.KontaktOgSamspil_SoeskendesReaktioner);
         dataRow["KontaktOgSamspil_SignalerOgFoelelsesMaessigeBehov"] = FormatHelper.GetString(ettObj.KontaktOgSamspil_SignalerOgFoelelsesmaessigeBehov);
         dataRow["KontaktOgSamspilBemaerkning"] = ettObj.KontaktOgSamspilBemaerkning;
         dataRow["SchemaTitel"] = ettObj.SchemaTitel;
         dataRow["SidenSidst_IngenBemaerkninger"] = FormatHelper.GetString(ettObj.SidenSidst_IngenBemaerkninger);
         dataRow["SidenSidstBemaerkning"] = ettObj.SidenSidstBemaerkning;
         dataRow["SignalerOgReaktioner_Andet"] = FormatHelper.GetString(ettObj.SignalerOgReaktioner_Andet);
         // Column and property names differ here: the property
         // SignalerOgReaktioner_DifferentieringForaeldreAndre lands in
         // DifferentiatingParentsOthers. Likewise, SignalerOgReaktioner_Doegnrytme lands in
         // SignalerOgReaktioner_DoegnRytme on the next line.
         dataRow["DifferentiatingParentsOthers"] = FormatHelper.GetString(ettObj.SignalerOgReaktioner_DifferentieringForaeldreAndre);
         dataRow["SignalerOgReaktioner_DoegnRytme"] = FormatHelper.GetString(ettObj.SignalerOgReaktioner_Doegnrytme);
         dataRow["SignalerOgReaktioner_Henvist"] = FormatHelper.GetString(ettObj.SignalerOgReaktioner_Henvist);
         dataRow["SignalerOgReaktioner_IngenBemaerkninger"] = FormatHelper.GetString(ettObj.SignalerOgReaktioner_IngenBemaerkninger);
         dataRow["SignalerOgReaktioner_Pirrelig"] = FormatHelper.GetString(ettObj.SignalerOgReaktioner_Pirrelig);
         dataRow["SignalerOgReaktioner_Soevn"] = FormatHelper.GetString(ettObj.SignalerOgReaktioner_Soevn);
         dataRow["SignalerOgReaktioner_Trist"] = FormatHelper.GetString(ettObj.SignalerOgReaktioner_Trist);
         dataRow["SignalerOgReaktioner_UroGraad"] = FormatHelper.GetString(ettObj.SignalerOgReaktioner_UroGraad);
         dataRow["SignalerOgReaktionerBemaerkning"] = ettObj.SignalerOgReaktionerBemaerkning;
         dataRow["TilstedeVedVisitationAndre"] = FormatHelper.GetString(ettObj.TilstedeVedVisitationAndre);
         dataRow["TilstedeVedVisitationFar"] = FormatHelper.GetString(ettObj.TilstedeVedVisitationFar);
         dataRow["TilstedeVedVisitationMor"] = FormatHelper.GetString(ettObj.TilstedeVedVisitationMor);
         dataRow["UsOgObs_Henvist"] = FormatHelper.GetString(ettObj.UsOgObs_Henvist);
         dataRow["UsOgObs_IngenBemaerkninger"] = FormatHelper.GetString(ettObj.UsOgObs_IngenBemaerkninger);
         // The source property is spelled USOgObsBemaerkning with a capital S, while the target
         // column is UsOgObsBemaerkning.
         dataRow["UsOgObsBemaerkning"] = ettObj.USOgObsBemaerkning;
         dataRow["Visitationsdato"] = ettObj.Visitationsdato;
         // Attaches the finished row, and only from here on is it visible in Rows.
         Rows.Add(dataRow);
       }
     }
   }
 }
