/*
 * Holds the Danish column header texts for the interventions list, together with a list-view
 * format subclass. The strings match, character for character, the literal header texts that
 * ctrlPhasesView.createListView gives its columns. ctrlPhasesView sorts by the sorted column's
 * header text, so these values and those headers have to stay equal.
 */
using System.Windows.Forms;
using PrireRel.Controls;

using NullableTypes;

using PrireRel.CybeTor;
using PrireRel.CybeTor.Journal;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Journal.UI.InterventionsView
{
	public class InterventionListViewFormat : PrireRel.Controls.ListViewFormat
	{
		#region Columns definition
		/// <summary>
		/// Read from Statics when the type is initialized, so it is static rather than const;
		/// ctrlPhasesView uses the same value for one of its column headers.
		/// </summary>
		internal static string H_Approved = PrireRel.CybeTor.Framework.Statics.DecidedByTitleAbbreviation;
		internal const string H_Phase = "Behandling";
		internal const string H_Location = "Sted";
		internal const string H_ExpectedStart = "Start";
		internal const string H_Duration = "Varighed";
		internal const string H_Department = "Afdeling";
		internal const string H_Status = "Status";
		internal const string H_Diagnoses = "Årsag/Diagnose";
		internal const string H_Schemaes = "Skemaer";
		internal const string H_Materials = "Materiale";
		internal const string H_DoneParts = "Udført/Dele";
		internal const string H_Note = "Aktuel note";
		internal const string H_Note_Symbol = "Nt.";
		internal const string H_LastModified = "Rettet";
		internal const string H_Prority = "P";
		internal const string H_DEPARTMENT_JOURNAL = "Afdelingsjournal";
		internal const string H_LAST_MODIFIED_BY = "Rettet af";
		internal const string H_APPROVED_DATE = "Godkendt dato";
		internal const string H_CREATED_DATE = "Oprettet";
		internal const string H_CREATED_BY = "Oprettet af";
		internal const string H_FULL_NAME = "Navn";
		internal const string H_JOBTITLE = "Stillingsbetegnelse";
		internal const string H_CONCSENT = "Samtykke";
        #endregion Columns definition
        #region Rendering stuff
        /// <summary>
        /// Only calls the base constructor; this class adds no state of its own.
        /// </summary>
        public InterventionListViewFormat() : base()
		{
		}

		/// <summary>
		/// Override of the base class's per-item population hook; its body is empty and it does not
		/// call the base implementation.
		/// </summary>
		public override void Populate(CleverListViewItem CLVI)
		{
        }
        #endregion Rendering stuff
    }
}
