/*
 * Defines the "pregnancy" table that holds a pregnancy journal schema for printing. The
 * constructor declares 57 named columns, and AddRow copies one PregnancyJournalSchemaDataObject
 * into one new row. Columns are addressed by string literal in both places, so the constructor and
 * AddRow must use identical names. Most values pass through FormatHelper.GetString before storage.
 * The Bemaerkninger fields, dates, title, initials and a few other fields are stored as they come.
 */
#region Using Directives
using System;
using System.Data;

using PrireRel.General;

using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.BM.PregnancySchema;
#endregion
namespace PrireRel.ObdeRa.Print.DataSets
{
    /// <summary>
    /// Keeps no column fields, so the name strings are the only link between the schema and the
    /// code that fills rows.
    /// </summary>
    public class PregnancyDataTable : System.Data.DataTable
    {
        /// <summary>
        /// Three columns are typed DateTime and one is typed int, and all others are strings.
        /// Values assigned to the typed columns must be convertible to those types, or the
        /// assignment throws an ArgumentException.
        /// </summary>
        public PregnancyDataTable() : base("pregnancy") 
		{
            this.Columns.Add("AktuelGraviditetAndet", typeof(string));
            this.Columns.Add("AktuelGraviditetBemaerkninger", typeof(string));
            this.Columns.Add("AktuelGraviditetForaeldrenesOplevelseAfGraviditeten", typeof(string));
            // Stored as an int, so the object's value must be numeric. It is assigned straight
            // from the object without FormatHelper.
            this.Columns.Add("AktuelGraviditetForventetIndlaeggelseslaengde", typeof(int));
            this.Columns.Add("AktuelGraviditetHenvist", typeof(string));
            this.Columns.Add("AktuelGraviditetIngenKomplikationer", typeof(string));
            this.Columns.Add("AktuelGraviditetKomplikationer", typeof(string));
            this.Columns.Add("AktuelGraviditetKontakterAndre", typeof(string));
            this.Columns.Add("AktuelGraviditetKontakterAndreKontakter", typeof(string));
            this.Columns.Add("AktuelGraviditetKontakterDeltagetIForaeldreforberedelse", typeof(string));
            this.Columns.Add("AktuelGraviditetKontakterEgenLaege", typeof(string));
            this.Columns.Add("AktuelGraviditetKontakterJordmoder", typeof(string));
            this.Columns.Add("AktuelGraviditetKontakterSagsbehandler", typeof(string));
            this.Columns.Add("AktuelGraviditetKontakterSpeciallaege", typeof(string));
            this.Columns.Add("AktuelGraviditetPlanlagtFoedested", typeof(string));
            // Termin, Documented and DokumenteretDato are the DateTime columns, and each receives
            // the object's value unformatted.
            this.Columns.Add("AktuelGraviditetTermin", typeof(DateTime));
            this.Columns.Add("Documented", typeof(DateTime));
            this.Columns.Add("DocumentedByInitials", typeof(string));
            this.Columns.Add("DokumenteretDato", typeof(DateTime));
            this.Columns.Add("FamilieforholdAndet", typeof(string));
            this.Columns.Add("FamilieforholdBemaerkninger", typeof(string));
            this.Columns.Add("FamilieforholdHarAnbragtBarn", typeof(string));
            this.Columns.Add("FamilieforholdHenvist", typeof(string));
            this.Columns.Add("FamilieforholdIngenBemaerkninger", typeof(string));
            this.Columns.Add("FamilieforholdMistetNaertstaaende", typeof(string));
            this.Columns.Add("ForventningerAmning", typeof(string));
            this.Columns.Add("ForventningerAndet", typeof(string));
            this.Columns.Add("ForventningerBemaerkninger", typeof(string));
            this.Columns.Add("ForventningerForaeldrenesOpvaekst", typeof(string));
            this.Columns.Add("ForventningerForventningerTilBarnet", typeof(string));
            this.Columns.Add("ForventningerHenvist", typeof(string));
            this.Columns.Add("ForventningerIngenBemaerkninger", typeof(string));
            this.Columns.Add("ForventningerTilForaeldrerollen", typeof(string));
            this.Columns.Add("MorsPsykiskeTilstandAndet", typeof(string));
            this.Columns.Add("MorsPsykiskeTilstandAngst", typeof(string));
            this.Columns.Add("MorsPsykiskeTilstandBangeForFoedslen", typeof(string));
            this.Columns.Add("MorsPsykiskeTilstandBemaerkninger", typeof(string));
            this.Columns.Add("MorsPsykiskeTilstandHenvist", typeof(string));
            this.Columns.Add("MorsPsykiskeTilstandIngenBemaerkninger", typeof(string));
            this.Columns.Add("MorsPsykiskeTilstandKedAfDetTrist", typeof(string));
            this.Columns.Add("MorsPsykiskeTilstandSoevnproblemer", typeof(string));
            // SkemaTitel is a plain string column that AddRow fills directly from the object.
            this.Columns.Add("SkemaTitel", typeof(string));
            this.Columns.Add("TidligereFoedsler", typeof(string));
            this.Columns.Add("TidligereFoedslerAndet", typeof(string));
            this.Columns.Add("TidligereFoedslerBemaerkninger", typeof(string));
            this.Columns.Add("TidligereFoedslerHarMistetBarn", typeof(string));
            this.Columns.Add("TidligereFoedslerIngenKomplikationer", typeof(string));
            this.Columns.Add("TidligereFoedslerKomplikationer", typeof(string));
            this.Columns.Add("TidligereGraviditeter", typeof(string));
            this.Columns.Add("TidligereGraviditeterAndet", typeof(string));
            this.Columns.Add("TidligereGraviditeterBemaerkninger", typeof(string));
            this.Columns.Add("TidligereGraviditeterPsykiskeKomplikationer", typeof(string));
            this.Columns.Add("TidligereGraviditeterIngenKomplikationer", typeof(string));
            this.Columns.Add("TidligereGraviditeterFysiskeKomplikationer", typeof(string));
            this.Columns.Add("TilStedeAndre", typeof(string));
            this.Columns.Add("TilStedeFar", typeof(string));
            this.Columns.Add("TilStedeMor", typeof(string));

        }

        /// <summary>
        /// Builds exactly one row per call and adds it last, after all 57 columns are set in the
        /// same order the constructor declares them. Calling it twice gives two rows, because
        /// nothing detects or merges duplicates.
        /// </summary>
        internal void AddRow(PregnancyJournalSchemaDataObject pObj)
        {
            DataRow row = this.NewRow();
            row["AktuelGraviditetAndet"] = FormatHelper.GetString(pObj.AktuelGraviditetAndet);
            // The Bemaerkninger columns bypass FormatHelper and keep the object's value as is,
            // unlike most neighbouring fields.
            row["AktuelGraviditetBemaerkninger"] = pObj.AktuelGraviditetBemaerkninger;
            row["AktuelGraviditetForaeldrenesOplevelseAfGraviditeten"] = FormatHelper.GetString(pObj.AktuelGraviditetForaeldrenesOplevelseAfGraviditeten);
            row["AktuelGraviditetForventetIndlaeggelseslaengde"] = pObj.AktuelGraviditetForventetIndlaeggelseslaengde;
            row["AktuelGraviditetHenvist"] = FormatHelper.GetString(pObj.AktuelGraviditetHenvist);
            row["AktuelGraviditetIngenKomplikationer"] = FormatHelper.GetString(pObj.AktuelGraviditetIngenKomplikationer);
            row["AktuelGraviditetKomplikationer"] = FormatHelper.GetString(pObj.AktuelGraviditetKomplikationer);
            // AktuelGraviditetKontakterAndre is stored unformatted. The similarly named
            // AktuelGraviditetKontakterAndreKontakter on the next line goes through
            // FormatHelper.GetString, so keep the two distinct when editing.
            row["AktuelGraviditetKontakterAndre"] = pObj.AktuelGraviditetKontakterAndre;
            row["AktuelGraviditetKontakterAndreKontakter"] = FormatHelper.GetString(pObj.AktuelGraviditetKontakterAndreKontakter);
            row["AktuelGraviditetKontakterDeltagetIForaeldreforberedelse"] = FormatHelper.GetString(pObj.AktuelGraviditetKontakterDeltagetIForaeldreforberedelse);
            row["AktuelGraviditetKontakterEgenLaege"] = FormatHelper.GetString(pObj.AktuelGraviditetKontakterEgenLaege);
            row["AktuelGraviditetKontakterJordmoder"] = FormatHelper.GetString(pObj.AktuelGraviditetKontakterJordmoder);
            row["AktuelGraviditetKontakterSagsbehandler"] = FormatHelper.GetString(pObj.AktuelGraviditetKontakterSagsbehandler);
            row["AktuelGraviditetKontakterSpeciallaege"] = FormatHelper.GetString(pObj.AktuelGraviditetKontakterSpeciallaege);
            // PlanlagtFoedested is copied unformatted, like the Bemaerkninger fields.
            row["AktuelGraviditetPlanlagtFoedested"] = pObj.AktuelGraviditetPlanlagtFoedested;
            row["AktuelGraviditetTermin"] = pObj.AktuelGraviditetTermin;
            // Documented, DocumentedByInitials and DokumenteretDato come straight from the object,
            // so the two date columns need values compatible with DateTime.
            row["Documented"] = pObj.Documented;
            row["DocumentedByInitials"] = pObj.DocumentedByInitials;
            row["DokumenteretDato"] = pObj.DokumenteretDato;
            row["FamilieforholdAndet"] = FormatHelper.GetString(pObj.FamilieforholdAndet);
            row["FamilieforholdBemaerkninger"] = pObj.FamilieforholdBemaerkninger;
            row["FamilieforholdHarAnbragtBarn"] = FormatHelper.GetString(pObj.FamilieforholdHarAnbragtBarn);
            row["FamilieforholdHenvist"] = FormatHelper.GetString(pObj.FamilieforholdHenvist);
            row["FamilieforholdIngenBemaerkninger"] = FormatHelper.GetString(pObj.FamilieforholdIngenBemaerkninger);
            row["FamilieforholdMistetNaertstaaende"] = FormatHelper.GetString(pObj.FamilieforholdMistetNaertstaaende);
            row["ForventningerAmning"] = FormatHelper.GetString(pObj.ForventningerAmning);
            row["ForventningerAndet"] = FormatHelper.GetString(pObj.ForventningerAndet);
            row["ForventningerBemaerkninger"] = pObj.ForventningerBemaerkninger;
            row["ForventningerForaeldrenesOpvaekst"] = FormatHelper.GetString(pObj.ForventningerForaeldrenesOpvaekst);
            row["ForventningerForventningerTilBarnet"] = FormatHelper.GetString(pObj.ForventningerForventningerTilBarnet);
            row["ForventningerHenvist"] = FormatHelper.GetString(pObj.ForventningerHenvist);
            row["ForventningerIngenBemaerkninger"] = FormatHelper.GetString(pObj.ForventningerIngenBemaerkninger);
            row["ForventningerTilForaeldrerollen"] = FormatHelper.GetString(pObj.ForventningerTilForaeldrerollen);
            row["MorsPsykiskeTilstandAndet"] = FormatHelper.GetString(pObj.MorsPsykiskeTilstandAndet);
            row["MorsPsykiskeTilstandAngst"] = FormatHelper.GetString(pObj.MorsPsykiskeTilstandAngst);
            row["MorsPsykiskeTilstandBangeForFoedslen"] = FormatHelper.GetString(pObj.MorsPsykiskeTilstandBangeForFoedslen);
            row["MorsPsykiskeTilstandBemaerkninger"] = pObj.MorsPsykiskeTilstandBemaerkninger;
            row["MorsPsykiskeTilstandHenvist"] = FormatHelper.GetString(pObj.MorsPsykiskeTilstandHenvist);
            row["MorsPsykiskeTilstandIngenBemaerkninger"] = FormatHelper.GetString(pObj.MorsPsykiskeTilstandIngenBemaerkninger);
            row["MorsPsykiskeTilstandKedAfDetTrist"] = FormatHelper.GetString(pObj.MorsPsykiskeTilstandKedAfDetTrist);
            row["MorsPsykiskeTilstandSoevnproblemer"] = FormatHelper.GetString(pObj.MorsPsykiskeTilstandSoevnproblemer);
            row["SkemaTitel"] = pObj.SkemaTitel;
            // The TidligereFoedsler column is fed from PreviousBirths, not from a property of the
            // same name. It uses the six-argument GetString overload with "Ikke oplyst" in the
            // fifth position and null in the others.
            row["TidligereFoedsler"] = FormatHelper.GetString(pObj.PreviousBirths, null, null, null, "Ikke oplyst", null);
            row["TidligereFoedslerAndet"] = FormatHelper.GetString(pObj.TidligereFoedslerAndet);
            row["TidligereFoedslerBemaerkninger"] = pObj.TidligereFoedslerBemaerkninger;
            row["TidligereFoedslerHarMistetBarn"] = FormatHelper.GetString(pObj.TidligereFoedslerHarMistetBarn);
            row["TidligereFoedslerIngenKomplikationer"] = FormatHelper.GetString(pObj.TidligereFoedslerIngenKomplikationer);
            row["TidligereFoedslerKomplikationer"] = FormatHelper.GetString(pObj.TidligereFoedslerKomplikationer);
            // Same overload and fallback text as the TidligereFoedsler column, applied here to
            // PreviousPregnancies for the TidligereGraviditeter column.
            row["TidligereGraviditeter"] = FormatHelper.GetString(pObj.PreviousPregnancies, null, null, null, "Ikke oplyst", null);
            row["TidligereGraviditeterAndet"] = FormatHelper.GetString(pObj.TidligereGraviditeterAndet);
            row["TidligereGraviditeterBemaerkninger"] = pObj.TidligereGraviditeterBemaerkninger;
            row["TidligereGraviditeterPsykiskeKomplikationer"] = FormatHelper.GetString(pObj.TidligereGraviditeterPsykiskeKomplikationer);
            row["TidligereGraviditeterIngenKomplikationer"] = FormatHelper.GetString(pObj.TidligereGraviditeterIngenKomplikationer);
            row["TidligereGraviditeterFysiskeKomplikationer"] = FormatHelper.GetString(pObj.TidligereGraviditeterFysiskeKomplikationer);
            row["TilStedeAndre"] = FormatHelper.GetString(pObj.TilStedeAndre);
            row["TilStedeFar"] = FormatHelper.GetString(pObj.TilStedeFar);
            row["TilStedeMor"] = FormatHelper.GetString(pObj.TilStedeMor);

            // Adding the row last means that a conversion failure in any assignment above leaves
            // the table unchanged, because the row is never attached.
            this.Rows.Add(row);
        }

    }
}
