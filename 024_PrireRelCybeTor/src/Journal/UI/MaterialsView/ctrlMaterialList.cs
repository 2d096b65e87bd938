/*
 * Builds the material list in code: a detail-view ListView that fills the control and keeps
 * full-row selection visible when focus leaves, with one context menu whose submenus hold the
 * status and expected-start offsets.
 */
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.MaterialsView
{
    /// <summary>
    /// The view of the material list (M14): the list of materials with its context menu for
    /// details, printing, status, expected start, notes and evaluation.
    /// </summary>
    public class ctrlMaterialList : UserControl
    {
        internal PrireRel.Controls.ListView LV;
        internal ContextMenu contextMenuMaterialList;
        internal MenuItem mnuViewDetails;
        internal MenuItem mnuPrint;
        internal MenuItem mnuSetStatus;
        internal MenuItem suggestedStatusMenu;
        internal MenuItem plannedStatusMenu;
        internal MenuItem progressStatusMenu;
        internal MenuItem terminatedStatusMenu;
        internal MenuItem pauseStatusMenu;
        internal MenuItem cancelledStatusMenu;
        internal MenuItem completedStatusMenu;
        internal MenuItem menuItemChangeExpectedStart;
        internal MenuItem mnuOffsetBy1Week;
        internal MenuItem mnuOffsetBy1Month;
        internal MenuItem mnuOffsetBy3Months;
        internal MenuItem mnuOffsetBy6Months;
        internal MenuItem mnuOffsetBy9Months;
        internal MenuItem mnuOffsetBy12Months;
        internal MenuItem menuAddGeneralNote;
        /// <summary>
        /// A menu item with the text "-" is drawn as a separator line between the note and
        /// evaluation entries.
        /// </summary>
        internal MenuItem menuItem4;
        internal MenuItem mnuEvalution;

        public ctrlMaterialList()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Each column is added 90 pixels wide, and the header order here is the order of the
        /// column indexes.
        /// </summary>
        private void InitializeComponent()
        {
            LV = new PrireRel.Controls.ListView();
            mnuViewDetails = new MenuItem("Vis detaljer");
            mnuPrint = new MenuItem("Udskriv");
            suggestedStatusMenu = new MenuItem("Foreslået");
            plannedStatusMenu = new MenuItem("Planlagt");
            progressStatusMenu = new MenuItem("I gang");
            terminatedStatusMenu = new MenuItem("Afbrudt");
            pauseStatusMenu = new MenuItem("Pause");
            cancelledStatusMenu = new MenuItem("Annulleret");
            completedStatusMenu = new MenuItem("Udført");
            mnuSetStatus = new MenuItem("Sæt status", new MenuItem[] { suggestedStatusMenu, plannedStatusMenu, progressStatusMenu, terminatedStatusMenu, pauseStatusMenu, cancelledStatusMenu, completedStatusMenu });
            mnuOffsetBy1Week = new MenuItem("1 uge");
            mnuOffsetBy1Month = new MenuItem("1 måned");
            mnuOffsetBy3Months = new MenuItem("3 måneder");
            mnuOffsetBy6Months = new MenuItem("6 måneder");
            mnuOffsetBy9Months = new MenuItem("9 måneder");
            mnuOffsetBy12Months = new MenuItem("12 måneder");
            menuItemChangeExpectedStart = new MenuItem("Ændr forventet start", new MenuItem[] { mnuOffsetBy1Week, mnuOffsetBy1Month, mnuOffsetBy3Months, mnuOffsetBy6Months, mnuOffsetBy9Months, mnuOffsetBy12Months });
            menuAddGeneralNote = new MenuItem("Tilføj notat");
            menuItem4 = new MenuItem("-");
            mnuEvalution = new MenuItem("Evaluering");
            contextMenuMaterialList = new ContextMenu(new MenuItem[] { mnuViewDetails, mnuPrint, mnuSetStatus, menuItemChangeExpectedStart, menuAddGeneralNote, menuItem4, mnuEvalution });
            SuspendLayout();

            LV.Dock = DockStyle.Fill;
            LV.View = View.Details;
            LV.FullRowSelect = true;
            LV.HideSelection = false;
            LV.ContextMenu = contextMenuMaterialList;
            LV.Name = "LV";
            // The columns MaterialListViewFormat fills, by their header texts.
            foreach (string header in new string[] { "Materiale", "Sted", "Status", "Årsag/Diagnose", "Forventet start", "Behandlinger", "Rettet", "Varighed", "Godk.", "Beh.", "Aktuel note", "Nt.", "Dosis", "Enhed", "Navn", "Stillingsbetegnelse" })
                LV.Columns.Add(header, 90);

            Controls.Add(LV);
            Name = "ctrlMaterialList";
            Size = new System.Drawing.Size(500, 300);
            ResumeLayout(false);
        }
    }
}
