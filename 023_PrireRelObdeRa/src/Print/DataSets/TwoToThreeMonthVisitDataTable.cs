/*
 * Defines a one-table schema for a two-to-three month visit record and fills it from a
 * JournalSchemaTwoToThreeMonthVisitDataObject. The constructor creates all columns: two are typed
 * DateTime and the rest string. Populate then adds one row per call, copying each object field
 * into the column of the same name. The constructor must run before Populate, because Populate
 * writes to those columns by name. Several calls on one table give several rows, and a null object
 * adds nothing.
 */
using System;
using System.Data;
using PrireRel.ObdeRa.Child.BM;

namespace PrireRel.ObdeRa.Print.DataSets
{
    /// <summary>
    /// The DataTable used to generate the Two-To-Three Month Visit Schema Report.
    /// </summary>
    public class TwoToThreeMonthVisitDataTable : DataTable
    {
        /// <summary>
        /// Initializes a new TwoToThreeMonthVisitDataTable.
        /// </summary>
        public TwoToThreeMonthVisitDataTable()
            : base("twoToThreeMonthVisit")
        {
            // The column names here are the keys Populate uses in the row indexer. Renaming one
            // here without changing it in Populate makes that assignment throw, because the column
            // is not found.
            Columns.Add("Documented", typeof(DateTime));
            Columns.Add("DocumentedBy", typeof(string));
            Columns.Add("ErnaeringOgSpisning_Andet", typeof(string));
            Columns.Add("ErnaeringOgSpisning_Henvist", typeof(string));
            Columns.Add("ErnaeringOgSpisning_IngenBemaerkninger", typeof(string));
            Columns.Add("ErnaeringOgSpisning_ProblemerMedSpisning", typeof(string));
            Columns.Add("ErnaeringOgSpisning_TilskudAfMME", typeof(string));
            Columns.Add("ErnaeringOgSpisning_UdelukkendeMME", typeof(string));
            Columns.Add("ErnaeringOgSpisningBemaerkning", typeof(string));
            Columns.Add("KontaktMedBarnet_Henvist", typeof(string));
            Columns.Add("KontaktMedBarnet_IngenBemaerkninger", typeof(string));
            Columns.Add("KontaktMedBarnetBemaerkning", typeof(string));
            Columns.Add("KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov", typeof(string));
            Columns.Add("KontaktOgSamspil_Andet", typeof(string));
            Columns.Add("KontaktOgSamspil_BarnetsPasningOgPleje", typeof(string));
            Columns.Add("KontaktOgSamspil_ForstaaelseOgHandlingPaaBarnetsSignalerOgBehov", typeof(string));
            Columns.Add("KontaktOgSamspil_ForstaaelseOgHandlingPaaSoeskendesReaktioner", typeof(string));
            Columns.Add("KontaktOgSamspil_Henvist", typeof(string));
            Columns.Add("KontaktOgSamspil_IngenBemaerkninger", typeof(string));
            Columns.Add("KontaktOgSamspilBemaerkning", typeof(string));
            // SchemaTitel and the fields ending in Bemaerkning are string columns that Populate
            // fills directly from the object, not through FormatHelper.
            Columns.Add("SchemaTitel", typeof(string));
            Columns.Add("SidenSidstBemaerkning", typeof(string));
            Columns.Add("SidenSidstIngenBemaerkninger", typeof(string));
            Columns.Add("SignalerOgReaktioner_Andet", typeof(string));
            Columns.Add("SignalerOgReaktioner_DoegnRytme", typeof(string));
            Columns.Add("SignalerOgReaktioner_Henvist", typeof(string));
            Columns.Add("SignalerOgReaktioner_IngenBemaerkninger", typeof(string));
            Columns.Add("SignalerOgReaktioner_Pirrelig", typeof(string));
            Columns.Add("SignalerOgReaktioner_SocialtSmil", typeof(string));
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
            // The second DateTime column. Populate assigns it directly from the object, as it does
            // Documented.
            Columns.Add("Visitationsdato", typeof(DateTime));
        }

        /// <summary>
        /// Populates the table with a new row based on the specified two-to-three month visit data object.
        /// </summary>
        public void Populate(PrireRel.ObdeRa.Child.BM.TwoToThreeMonthVisitSchema.JournalSchemaTwoToThreeMonthVisitDataObject tttObj)
        {
            // With a null argument the method returns without adding a row, so the table can stay
            // empty and no error is raised.
            if (tttObj != null)
            {
                // NewRow gives a row with this table's columns but does not attach it. It joins
                // the table only at the Rows.Add call at the end.
                DataRow row = NewRow();

                // Assigned without conversion. The DataTable checks the value against the column's
                // DateTime type when it is stored.
                row["Documented"] = tttObj.Documented;
                // DocumentedBy is passed through FormatHelper.GetDentistInitials before it is
                // stored, so this column holds that method's result rather than the raw field.
                row["DocumentedBy"] = FormatHelper.GetDentistInitials(tttObj.DocumentedBy);
                // Most option fields go through FormatHelper.GetString so that each string column
                // gets a value from the same helper, whatever type the object uses for the field.
                row["ErnaeringOgSpisning_Andet"] = FormatHelper.GetString(tttObj.ErnaeringOgSpisning_Andet);
                row["ErnaeringOgSpisning_Henvist"] = FormatHelper.GetString(tttObj.ErnaeringOgSpisning_Henvist);
                row["ErnaeringOgSpisning_IngenBemaerkninger"] = FormatHelper.GetString(tttObj.ErnaeringOgSpisning_IngenBemaerkninger);
                row["ErnaeringOgSpisning_ProblemerMedSpisning"] = FormatHelper.GetString(tttObj.ErnaeringOgSpisning_ProblemerMedSpisning);
                row["ErnaeringOgSpisning_TilskudAfMME"] = FormatHelper.GetString(tttObj.ErnaeringOgSpisning_TilskudAfMME);
                row["ErnaeringOgSpisning_UdelukkendeMME"] = FormatHelper.GetString(tttObj.ErnaeringOgSpisning_UdelukkendeMME);
                // Remark fields are copied as they are, so a null remark is stored exactly as the
                // object gives it.
                row["ErnaeringOgSpisningBemaerkning"] = tttObj.ErnaeringOgSpisningBemaerkning;
                row["KontaktMedBarnet_Henvist"] = FormatHelper.GetString(tttObj.KontaktMedBarnet_Henvist);
                row["KontaktMedBarnet_IngenBemaerkninger"] = FormatHelper.GetString(tttObj.KontaktMedBarnet_IngenBemaerkninger);
                row["KontaktMedBarnetBemaerkning"] = tttObj.KontaktMedBarnetBemaerkning;
                row["KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov"] = FormatHelper.GetString(tttObj.KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov);
                row["KontaktOgSamspil_Andet"] = FormatHelper.GetString(tttObj.KontaktOgSamspil_Andet);
                row["KontaktOgSamspil_BarnetsPasningOgPleje"] = FormatHelper.GetString(tttObj.KontaktOgSamspil_BarnetsPasningOgPleje);
                row["KontaktOgSamspil_ForstaaelseOgHandlingPaaBarnetsSignalerOgBehov"] = FormatHelper.GetString(tttObj.KontaktOgSamspil_ForstaaelseOgHandlingPaaBarnetsSignalerOgBehov);
                row["KontaktOgSamspil_ForstaaelseOgHandlingPaaSoeskendesReaktioner"] = FormatHelper.GetString(tttObj.KontaktOgSamspil_ForstaaelseOgHandlingPaaSoeskendesReaktioner);
                row["KontaktOgSamspil_Henvist"] = FormatHelper.GetString(tttObj.KontaktOgSamspil_Henvist);
                row["KontaktOgSamspil_IngenBemaerkninger"] = FormatHelper.GetString(tttObj.KontaktOgSamspil_IngenBemaerkninger);
                row["KontaktOgSamspilBemaerkning"] = tttObj.KontaktOgSamspilBemaerkning;
                // The title is copied from the object, so each row carries its own title.
                row["SchemaTitel"] = tttObj.SchemaTitel;
                row["SidenSidstBemaerkning"] = tttObj.SidenSidstBemaerkning;
                row["SidenSidstIngenBemaerkninger"] = FormatHelper.GetString(tttObj.SidenSidstIngenBemaerkninger);
                row["SignalerOgReaktioner_Andet"] = FormatHelper.GetString(tttObj.SignalerOgReaktioner_Andet);
                row["SignalerOgReaktioner_DoegnRytme"] = FormatHelper.GetString(tttObj.SignalerOgReaktioner_DoegnRytme);
                row["SignalerOgReaktioner_Henvist"] = FormatHelper.GetString(tttObj.SignalerOgReaktioner_Henvist);
                row["SignalerOgReaktioner_IngenBemaerkninger"] = FormatHelper.GetString(tttObj.SignalerOgReaktioner_IngenBemaerkninger);
                row["SignalerOgReaktioner_Pirrelig"] = FormatHelper.GetString(tttObj.SignalerOgReaktioner_Pirrelig);
                row["SignalerOgReaktioner_Soevn"] = FormatHelper.GetString(tttObj.SignalerOgReaktioner_Soevn);
                row["SignalerOgReaktioner_Trist"] = FormatHelper.GetString(tttObj.SignalerOgReaktioner_Trist);
                row["SignalerOgReaktioner_UroGraad"] = FormatHelper.GetString(tttObj.SignalerOgReaktioner_UroGraad);
                row["SignalerOgReaktionerBemaerkning"] = tttObj.SignalerOgReaktionerBemaerkning;
                row["TilstedeVedVisitationAndre"] = FormatHelper.GetString(tttObj.TilstedeVedVisitationAndre);
                row["TilstedeVedVisitationFar"] = FormatHelper.GetString(tttObj.TilstedeVedVisitationFar);
                row["TilstedeVedVisitationMor"] = FormatHelper.GetString(tttObj.TilstedeVedVisitationMor);
                row["UsOgObs_Henvist"] = FormatHelper.GetString(tttObj.UsOgObs_Henvist);
                row["UsOgObs_IngenBemaerkninger"] = FormatHelper.GetString(tttObj.UsOgObs_IngenBemaerkninger);
                row["UsOgObsBemaerkning"] = tttObj.UsOgObsBemaerkning;
                // Assigned directly into the DateTime column, in the same way as Documented.
                row["Visitationsdato"] = tttObj.Visitationsdato;

                // Only here does the filled row become part of Rows. Each call with a non-null
                // object adds exactly one row.
                Rows.Add(row);
            }
        }
    }
}
