/*
 * Defines the single-table schema for the four-to-six-month visit form and fills it from one form
 * object. Populate creates one row, attaches it to the table at once and then assigns every column
 * by name. Checkbox-style properties pass through FormatHelper.GetString, remark and title
 * properties are copied unchanged, and DocumentedBy is reduced to initials. A few columns take
 * their value from a property with a different name.
 */
using System;
using System.Data;
using PrireRel.Data;
using PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema;
using PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema;

namespace PrireRel.ObdeRa.Print.DataSets
{
    public class FourToSixMonthVisitDataTable : DataTable
    {
        #region Constructors

        /// <summary>
        /// Every column is a string except Documented and Visitationsdato, which hold DateTime
        /// values.
        /// </summary>
        public FourToSixMonthVisitDataTable() : base("fourToSixMonthVisit")
        {
            // Column names here are the exact keys Populate uses; a key with no column throws
            // ArgumentException on assignment, while a column that is never assigned stays DBNull.
            Columns.Add("Documented", typeof(DateTime));
            Columns.Add("DocumentedBy", typeof(string));
            Columns.Add("ErnaeringOgSpisning_Andet", typeof(string));
            Columns.Add("ErnaeringOgSpisning_Henvist", typeof(string));
            Columns.Add("ErnaeringOgSpisning_IngenBemaerkninger", typeof(string));
            Columns.Add("ErnaeringOgSpisning_ProblemerMedSpisning", typeof(string));
            Columns.Add("ErnaeringOgSpisningBemaerkning", typeof(string));
            Columns.Add("KontaktMedBarnet_Henvist", typeof(string));
            Columns.Add("KontaktMedBarnet_IngenBemaerkninger", typeof(string));
            Columns.Add("KontaktMedBarnetBemaerkning", typeof(string));
            Columns.Add("KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov", typeof(string));
            Columns.Add("KontaktOgSamspil_Andet", typeof(string));
            Columns.Add("KontaktOgSamspil_BarnetsPasningOgPleje", typeof(string));
            Columns.Add("KontaktOgSamspil_Henvist", typeof(string));
            Columns.Add("KontaktOgSamspil_IngenBemaerkninger", typeof(string));
            Columns.Add("KontaktOgSamspil_SignalerOgFoelelsesMaessigeBehov", typeof(string));
            Columns.Add("ParentSiblings", typeof(string));
            Columns.Add("KontaktOgSamspilBemaerkning", typeof(string));
            Columns.Add("SchemaTitel", typeof(string));
            Columns.Add("SidenSidstBemaerkning", typeof(string));
            Columns.Add("SidenSidstIngenBemaerkninger", typeof(string));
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
            // Visitationsdato is filled from the property of the same name on the form object.
            Columns.Add("Visitationsdato", typeof(DateTime));
        }
        
        #endregion Constructors

        /// <summary>
        /// One call adds one row; repeated calls add more rows, because the table has no primary
        /// key.
        /// </summary>
        public void Populate(JournalSchemaFourToSixMonthVisitDataObject ftsObj)
        {
            // A null object adds nothing and raises no error.
            if (ftsObj != null)
            {
                DataRow ftsRow = NewRow();

                // The row is attached before any value is set. Later assignments write straight
                // into the attached row, so if one of them throws, the table keeps a partly filled
                // row whose remaining columns are DBNull.
                Rows.Add(ftsRow);

                ftsRow["Documented"] = ftsObj.Documented;
                // DocumentedBy is stored as initials from FormatHelper.GetDentistInitials, not as
                // the raw value.
                ftsRow["DocumentedBy"] = FormatHelper.GetDentistInitials(ftsObj.DocumentedBy);
                // Each section has IngenBemaerkninger and Henvist flags beside its specific
                // findings; all of them are stored as strings via FormatHelper.GetString.
                ftsRow["ErnaeringOgSpisning_Andet"] = FormatHelper.GetString(ftsObj.ErnaeringOgSpisning_Andet);
                ftsRow["ErnaeringOgSpisning_Henvist"] = FormatHelper.GetString(ftsObj.ErnaeringOgSpisning_Henvist);
                ftsRow["ErnaeringOgSpisning_IngenBemaerkninger"] = FormatHelper.GetString(ftsObj.ErnaeringOgSpisning_IngenBemaerkninger);
                ftsRow["ErnaeringOgSpisning_ProblemerMedSpisning"] = FormatHelper.GetString(ftsObj.ErnaeringOgSpisning_ProblemerMedSpisning);
                // Bemaerkning properties are free text and are copied without
                // FormatHelper.GetString.
                ftsRow["ErnaeringOgSpisningBemaerkning"] = ftsObj.ErnaeringOgSpisningBemaerkning;
                ftsRow["KontaktMedBarnet_Henvist"] = FormatHelper.GetString(ftsObj.KontaktMedBarnet_Henvist);
                ftsRow["KontaktMedBarnet_IngenBemaerkninger"] = FormatHelper.GetString(ftsObj.KontaktMedBarnet_IngenBemaerkninger);
                ftsRow["KontaktMedBarnetBemaerkning"] = ftsObj.KontaktMedBarnetBemaerkning;
                ftsRow["KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov"] = FormatHelper.GetString(ftsObj.KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov);
                ftsRow["KontaktOgSamspil_Andet"] = FormatHelper.GetString(ftsObj.KontaktOgSamspil_Andet);
                ftsRow["KontaktOgSamspil_BarnetsPasningOgPleje"] = FormatHelper.GetString(ftsObj.KontaktOgSamspil_BarnetsPasningOgPleje);
                ftsRow["KontaktOgSamspil_Henvist"] = FormatHelper.GetString(ftsObj.KontaktOgSamspil_Henvist);
                ftsRow["KontaktOgSamspil_IngenBemaerkninger"] = FormatHelper.GetString(ftsObj.KontaktOgSamspil_IngenBemaerkninger);
                ftsRow["KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov"] = FormatHelper.GetString(ftsObj.KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov);
                ftsRow["KontaktOgSamspil_Andet"] = FormatHelper.GetString(ftsObj.KontaktOgSamspil_Andet);
                ftsRow["KontaktOgSamspil_BarnetsPasningOgPleje"] = FormatHelper.GetString(ftsObj.KontaktOgSamspil_BarnetsPasningOgPleje);
                ftsRow["KontaktOgSamspil_Henvist"] = FormatHelper.GetString(ftsObj.KontaktOgSamspil_Henvist);
                ftsRow["KontaktOgSamspil_IngenBemaerkninger"] = FormatHelper.GetString(ftsObj.KontaktOgSamspil_IngenBemaerkninger);
                ftsRow["KontaktOgSamspil_SignalerOgFoelelsesMaessigeBehov"] = FormatHelper.GetString(ftsObj.KontaktOgSamspil_SignalerOgFoelelsesMaessigeBehov);
                // The column and property names differ here: ParentSiblings receives
                // KontaktOgSamspil_SoeskendesReaktioner, so searching for the column name alone
                // will not find its source.
                ftsRow["ParentSiblings"] = FormatHelper.GetString(ftsObj.KontaktOgSamspil_SoeskendesReaktioner);
                ftsRow["KontaktOgSamspilBemaerkning"] = ftsObj.KontaktOgSamspilBemaerkning;
                // SchemaTitel and SidenSidstBemaerkning are copied as they are, while
                // SidenSidstIngenBemaerkninger beside them goes through FormatHelper.GetString.
                ftsRow["SchemaTitel"] = ftsObj.SchemaTitel;
                ftsRow["SidenSidstBemaerkning"] = ftsObj.SidenSidstBemaerkning;
                ftsRow["SidenSidstIngenBemaerkninger"] = FormatHelper.GetString(ftsObj.SidenSidstIngenBemaerkninger);
                ftsRow["SignalerOgReaktioner_Andet"] = FormatHelper.GetString(ftsObj.SignalerOgReaktioner_Andet);
                // DifferentiatingParentsOthers is filled from
                // SignalerOgReaktioner_DifferentieringForaeldreAndre, another column whose name
                // does not match its property.
                ftsRow["DifferentiatingParentsOthers"] = FormatHelper.GetString(ftsObj.SignalerOgReaktioner_DifferentieringForaeldreAndre);
                // Column SignalerOgReaktioner_DoegnRytme and property
                // SignalerOgReaktioner_Doegnrytme differ only in the case of the R; the column key
                // is the one that must match the constructor.
                ftsRow["SignalerOgReaktioner_DoegnRytme"] = FormatHelper.GetString(ftsObj.SignalerOgReaktioner_Doegnrytme);
                ftsRow["SignalerOgReaktioner_Henvist"] = FormatHelper.GetString(ftsObj.SignalerOgReaktioner_Henvist);
                ftsRow["SignalerOgReaktioner_IngenBemaerkninger"] = FormatHelper.GetString(ftsObj.SignalerOgReaktioner_IngenBemaerkninger);
                ftsRow["SignalerOgReaktioner_Pirrelig"] = FormatHelper.GetString(ftsObj.SignalerOgReaktioner_Pirrelig);
                ftsRow["SignalerOgReaktioner_Soevn"] = FormatHelper.GetString(ftsObj.SignalerOgReaktioner_Soevn);
                ftsRow["SignalerOgReaktioner_Trist"] = FormatHelper.GetString(ftsObj.SignalerOgReaktioner_Trist);
                ftsRow["SignalerOgReaktioner_UroGraad"] = FormatHelper.GetString(ftsObj.SignalerOgReaktioner_UroGraad);
                ftsRow["SignalerOgReaktionerBemaerkning"] = ftsObj.SignalerOgReaktionerBemaerkning;
                // Father, mother and others present are kept in three independent columns.
                ftsRow["TilstedeVedVisitationAndre"] = FormatHelper.GetString(ftsObj.TilstedeVedVisitationAndre);
                ftsRow["TilstedeVedVisitationFar"] = FormatHelper.GetString(ftsObj.TilstedeVedVisitationFar);
                ftsRow["TilstedeVedVisitationMor"] = FormatHelper.GetString(ftsObj.TilstedeVedVisitationMor);
                ftsRow["UsOgObs_Henvist"] = FormatHelper.GetString(ftsObj.UsOgObs_Henvist);
                ftsRow["UsOgObs_IngenBemaerkninger"] = FormatHelper.GetString(ftsObj.UsOgObs_IngenBemaerkninger);
                ftsRow["UsOgObsBemaerkning"] = ftsObj.UsOgObsBemaerkning;
                // Nothing more is needed after the last assignment, because the row was already
                // added to Rows at the start.
                ftsRow["Visitationsdato"] = ftsObj.Visitationsdato;
                
            }
        }
    }
}
