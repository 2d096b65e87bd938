/*
 * Edits a material overview as a grid of six columns (a description column, then A to E) against
 * twenty fixed row labels, and copies its contents to and from a MaterialSchemaDataObject. The
 * constructor builds the designer controls, then Init sets up the column headers, the row labels,
 * the locked heading rows and the cell-change hook. PopulateObject writes each object property
 * into one cell and FillDataObject reads the same cells back, so both must keep the same
 * property-to-cell map. The heading rows 3, 8 and 17 hold no data and neither copy method touches
 * them. A cell edit with a non-empty value is reported to the host through ControlChanged.
 */
using System;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.CybeTor.Journal.BM.MaterialSchema;

namespace PrireRel.CybeTor.Journal.UI.MaterialSchema
{
    public partial class ctrlMaterialSchema : UserControl
    {
        /// <summary>
        /// Raised from the grid's cell-change handler with this control as sender and null event
        /// arguments, so a handler cannot learn from the arguments which cell changed or what its
        /// new value is.
        /// </summary>
        public event EventHandler ControlChanged;
        /// <summary>
        /// Row indices into the rows array built in Init: 12 is the Intraoral line, 13 to 16 are
        /// the four 'Anden røntgen' lines, and 18 and 19 are the face and mouth photo lines. Row
        /// 17, the 'Foto:' heading, has no constant because no data is stored there. Rows 0 to 11
        /// are addressed by literal numbers in the copy methods instead.
        /// </summary>
        const int ROW_INTRAORAL = 12;
        const int ROW_OTHER_X_RAY_1 = 13;
        const int ROW_OTHER_X_RAY_2 = 14;
        const int ROW_OTHER_X_RAY_3 = 15;
        const int ROW_OTHER_X_RAY_4 = 16;
        const int ROW_FACE = 18;
        const int ROW_MOUTH = 19;

        public ctrlMaterialSchema()
        {
            InitializeComponent();

            // Init uses gridQuestions, so it has to come after InitializeComponent, which creates
            // that grid and places it inside grpQuestions.
            Init();
        }

        /// <summary>
        /// Called only from the constructor, so the grid is set up and the change handler attached
        /// once per control. The six header captions give columns 0 to 5 and the twenty labels give
        /// rows 0 to 19, the same column-then-row indices the copy methods pass to GetCell.
        /// </summary>
        private void Init()
        {
            string[] header = { "Beskrivelse", "A", "B", "C", "D", "E"};

            // Position in this array is the row index used everywhere else. Inserting or removing
            // a label shifts every later row, and then the ROW_ constants, the literal row numbers
            // in PopulateObject and FillDataObject, and the LockRow calls must all be updated
            // together. Indented labels are sub-items of the unindented label above them.
            string[] rows = {
                "Pt's alder i år og mdr.",
                "Model:    Gips",
                "          Digital",
                "Cephalometrisk røntgen",
                "          Profil",
                "          Frontal åben",
                "          Frontal lukket",
                "          Axial",
                "Røntgen:",
                "          Kæbeled",
                "          Panorama",
                "          3-D Tomografi",
                "          Intraoral",
                "          Anden røntgen",
                "          Anden røntgen",
                "          Anden røntgen",
                "          Anden røntgen",
                "Foto:",
                "          Ansigt",
                "          Mund"
            };

            gridQuestions.Style = Grid.Styles.ExtendedSelect;
            gridQuestions.InitGrid(header, rows);

            // Rows 3, 8 and 17 are the 'Cephalometrisk røntgen', 'Røntgen:' and 'Foto:' heading
            // lines. They are passed to LockRow and skipped by both copy methods, which is why the
            // data rows jump from 2 to 4, from 7 to 9 and from 16 to 18.
            gridQuestions.LockRow(3);
            gridQuestions.LockRow(8);
            gridQuestions.LockRow(17);

            // Attached once here. Every value the user edits reaches ControlChanged through the
            // handler below.
            gridQuestions.CellValueChangedEvent += gridQuestions_CellValueChangedEvent;
        }

        /// <summary>
        /// Forwards a cell edit to ControlChanged only when the new value is neither null nor the
        /// empty string. Clearing a cell to an empty value therefore does not raise the event on
        /// its own.
        /// </summary>
        private void gridQuestions_CellValueChangedEvent(object sender, GridCellEventArgs e)
        {
            if (e.Value != null && e.Value != "")
                ControlChanged(this, null);
        }

        /// <summary>
        /// Copies each data property of obj into its cell. Columns A to E are grid columns 1 to 5
        /// and the description properties go to column 0. In columns A to E, suffixes 1 to 10 fill
        /// rows 0 to 2, 4 to 7 and 9 to 11, suffix 11 fills row 12, suffixes 12 and 13 fill the
        /// photo rows 18 and 19, and suffixes 14 to 17 fill the other X-ray rows 13 to 16. Example:
        /// Material_c_14 goes to GetCell(3, 13).
        /// </summary>
        public void PopulateObject(MaterialSchemaDataObject obj)
        {
            gridQuestions.GetCell(1, 0).Value = obj.Material_a_1;
            gridQuestions.GetCell(1, 1).Value = obj.Material_a_2;
            gridQuestions.GetCell(1, 2).Value = obj.Material_a_3;
            gridQuestions.GetCell(1, 4).Value = obj.Material_a_4;
            gridQuestions.GetCell(1, 5).Value = obj.Material_a_5;
            gridQuestions.GetCell(1, 6).Value = obj.Material_a_6;
            gridQuestions.GetCell(1, 7).Value = obj.Material_a_7;
            gridQuestions.GetCell(1, 9).Value = obj.Material_a_8;
            gridQuestions.GetCell(1, 10).Value = obj.Material_a_9;
            gridQuestions.GetCell(1, 11).Value = obj.Material_a_10;
            gridQuestions.GetCell(1, ROW_INTRAORAL).Value = obj.Material_a_11;
            // Here the property numbers do not follow row order: suffixes 14 to 17 sit above the
            // photo rows that hold suffixes 12 and 13.
            gridQuestions.GetCell(1, ROW_OTHER_X_RAY_1).Value = obj.Material_a_14;
            gridQuestions.GetCell(1, ROW_OTHER_X_RAY_2).Value = obj.Material_a_15;
            gridQuestions.GetCell(1, ROW_OTHER_X_RAY_3).Value = obj.Material_a_16;
            gridQuestions.GetCell(1, ROW_OTHER_X_RAY_4).Value = obj.Material_a_17;
            gridQuestions.GetCell(1, ROW_FACE).Value = obj.Material_a_12;
            gridQuestions.GetCell(1, ROW_MOUTH).Value = obj.Material_a_13;

            // Column 2 holds the B values with the same row map as column 1.
            gridQuestions.GetCell(2, 0).Value = obj.Material_b_1;
            gridQuestions.GetCell(2, 1).Value = obj.Material_b_2;
            gridQuestions.GetCell(2, 2).Value = obj.Material_b_3;
            gridQuestions.GetCell(2, 4).Value = obj.Material_b_4;
            gridQuestions.GetCell(2, 5).Value = obj.Material_b_5;
            gridQuestions.GetCell(2, 6).Value = obj.Material_b_6;
            gridQuestions.GetCell(2, 7).Value = obj.Material_b_7;
            gridQuestions.GetCell(2, 9).Value = obj.Material_b_8;
            gridQuestions.GetCell(2, 10).Value = obj.Material_b_9;
            gridQuestions.GetCell(2, 11).Value = obj.Material_b_10;
            gridQuestions.GetCell(2, ROW_INTRAORAL).Value = obj.Material_b_11;
            gridQuestions.GetCell(2, ROW_OTHER_X_RAY_1).Value = obj.Material_b_14;
            gridQuestions.GetCell(2, ROW_OTHER_X_RAY_2).Value = obj.Material_b_15;
            gridQuestions.GetCell(2, ROW_OTHER_X_RAY_3).Value = obj.Material_b_16;
            gridQuestions.GetCell(2, ROW_OTHER_X_RAY_4).Value = obj.Material_b_17;
            gridQuestions.GetCell(2, ROW_FACE).Value = obj.Material_b_12;
            gridQuestions.GetCell(2, ROW_MOUTH).Value = obj.Material_b_13;

            // Column 3 holds the C values with the same row map.
            gridQuestions.GetCell(3, 0).Value = obj.Material_c_1;
            gridQuestions.GetCell(3, 1).Value = obj.Material_c_2;
            gridQuestions.GetCell(3, 2).Value = obj.Material_c_3;
            gridQuestions.GetCell(3, 4).Value = obj.Material_c_4;
            gridQuestions.GetCell(3, 5).Value = obj.Material_c_5;
            gridQuestions.GetCell(3, 6).Value = obj.Material_c_6;
            gridQuestions.GetCell(3, 7).Value = obj.Material_c_7;
            gridQuestions.GetCell(3, 9).Value = obj.Material_c_8;
            gridQuestions.GetCell(3, 10).Value = obj.Material_c_9;
            gridQuestions.GetCell(3, 11).Value = obj.Material_c_10;
            gridQuestions.GetCell(3, ROW_INTRAORAL).Value = obj.Material_c_11;
            gridQuestions.GetCell(3, ROW_OTHER_X_RAY_1).Value = obj.Material_c_14;
            gridQuestions.GetCell(3, ROW_OTHER_X_RAY_2).Value = obj.Material_c_15;
            gridQuestions.GetCell(3, ROW_OTHER_X_RAY_3).Value = obj.Material_c_16;
            gridQuestions.GetCell(3, ROW_OTHER_X_RAY_4).Value = obj.Material_c_17;
            gridQuestions.GetCell(3, ROW_FACE).Value = obj.Material_c_12;
            gridQuestions.GetCell(3, ROW_MOUTH).Value = obj.Material_c_13;

            // Column 4 holds the D values with the same row map.
            gridQuestions.GetCell(4, 0).Value = obj.Material_d_1;
            gridQuestions.GetCell(4, 1).Value = obj.Material_d_2;
            gridQuestions.GetCell(4, 2).Value = obj.Material_d_3;
            gridQuestions.GetCell(4, 4).Value = obj.Material_d_4;
            gridQuestions.GetCell(4, 5).Value = obj.Material_d_5;
            gridQuestions.GetCell(4, 6).Value = obj.Material_d_6;
            gridQuestions.GetCell(4, 7).Value = obj.Material_d_7;
            gridQuestions.GetCell(4, 9).Value = obj.Material_d_8;
            gridQuestions.GetCell(4, 10).Value = obj.Material_d_9;
            gridQuestions.GetCell(4, 11).Value = obj.Material_d_10;
            gridQuestions.GetCell(4, ROW_INTRAORAL).Value = obj.Material_d_11;
            gridQuestions.GetCell(4, ROW_OTHER_X_RAY_1).Value = obj.Material_d_14;
            gridQuestions.GetCell(4, ROW_OTHER_X_RAY_2).Value = obj.Material_d_15;
            gridQuestions.GetCell(4, ROW_OTHER_X_RAY_3).Value = obj.Material_d_16;
            gridQuestions.GetCell(4, ROW_OTHER_X_RAY_4).Value = obj.Material_d_17;
            gridQuestions.GetCell(4, ROW_FACE).Value = obj.Material_d_12;
            gridQuestions.GetCell(4, ROW_MOUTH).Value = obj.Material_d_13;

            // Column 5 holds the E values. It is the last of the six header columns.
            gridQuestions.GetCell(5, 0).Value = obj.Material_e_1;
            gridQuestions.GetCell(5, 1).Value = obj.Material_e_2;
            gridQuestions.GetCell(5, 2).Value = obj.Material_e_3;
            gridQuestions.GetCell(5, 4).Value = obj.Material_e_4;
            gridQuestions.GetCell(5, 5).Value = obj.Material_e_5;
            gridQuestions.GetCell(5, 6).Value = obj.Material_e_6;
            gridQuestions.GetCell(5, 7).Value = obj.Material_e_7;
            gridQuestions.GetCell(5, 9).Value = obj.Material_e_8;
            gridQuestions.GetCell(5, 10).Value = obj.Material_e_9;
            gridQuestions.GetCell(5, 11).Value = obj.Material_e_10;
            gridQuestions.GetCell(5, ROW_INTRAORAL).Value = obj.Material_e_11;
            gridQuestions.GetCell(5, ROW_OTHER_X_RAY_1).Value = obj.Material_e_14;
            gridQuestions.GetCell(5, ROW_OTHER_X_RAY_2).Value = obj.Material_e_15;
            gridQuestions.GetCell(5, ROW_OTHER_X_RAY_3).Value = obj.Material_e_16;
            gridQuestions.GetCell(5, ROW_OTHER_X_RAY_4).Value = obj.Material_e_17;
            gridQuestions.GetCell(5, ROW_FACE).Value = obj.Material_e_12;
            gridQuestions.GetCell(5, ROW_MOUTH).Value = obj.Material_e_13;

            // The description column numbers its properties differently from A to E. Suffixes 12
            // to 15 are the other X-ray rows 13 to 16, and 16 and 17 are the face and mouth rows,
            // so Material_beskrivelse_16 lands in GetCell(0, 18) while Material_a_16 lands in
            // GetCell(1, 15).
            gridQuestions.GetCell(0, 0).Value = obj.Material_beskrivelse_1;
            gridQuestions.GetCell(0, 1).Value = obj.Material_beskrivelse_2;
            gridQuestions.GetCell(0, 2).Value = obj.Material_beskrivelse_3;
            gridQuestions.GetCell(0, 4).Value = obj.Material_beskrivelse_4;
            gridQuestions.GetCell(0, 5).Value = obj.Material_beskrivelse_5;
            gridQuestions.GetCell(0, 6).Value = obj.Material_beskrivelse_6;
            gridQuestions.GetCell(0, 7).Value = obj.Material_beskrivelse_7;
            gridQuestions.GetCell(0, 9).Value = obj.Material_beskrivelse_8;
            gridQuestions.GetCell(0, 10).Value = obj.Material_beskrivelse_9;
            gridQuestions.GetCell(0, 11).Value = obj.Material_beskrivelse_10;
            gridQuestions.GetCell(0, ROW_INTRAORAL).Value = obj.Material_beskrivelse_11;
            gridQuestions.GetCell(0, ROW_OTHER_X_RAY_1).Value = obj.Material_beskrivelse_12;
            gridQuestions.GetCell(0, ROW_OTHER_X_RAY_2).Value = obj.Material_beskrivelse_13;
            gridQuestions.GetCell(0, ROW_OTHER_X_RAY_3).Value = obj.Material_beskrivelse_14;
            gridQuestions.GetCell(0, ROW_OTHER_X_RAY_4).Value = obj.Material_beskrivelse_15;
            gridQuestions.GetCell(0, ROW_FACE).Value = obj.Material_beskrivelse_16;
            gridQuestions.GetCell(0, ROW_MOUTH).Value = obj.Material_beskrivelse_17;
        }

        /// <summary>
        /// The reverse of PopulateObject. It reads each mapped cell back into the same property of
        /// obj and overwrites whatever that property held. Cells in the locked heading rows are
        /// never read. A change to the map in one method has to be made in the other as well, or a
        /// value will be saved into a different property than the one it was loaded from.
        /// </summary>
        public void FillDataObject(MaterialSchemaDataObject obj)
        {
            // The description column is read first. Its photo rows map back to suffixes 16 and 17,
            // and its other X-ray rows to 12 to 15, as in PopulateObject.
            obj.Material_beskrivelse_1 = gridQuestions.GetCell(0, 0).Value;
            obj.Material_beskrivelse_2 = gridQuestions.GetCell(0, 1).Value;
            obj.Material_beskrivelse_3 = gridQuestions.GetCell(0, 2).Value;
            obj.Material_beskrivelse_4 = gridQuestions.GetCell(0, 4).Value;
            obj.Material_beskrivelse_5 = gridQuestions.GetCell(0, 5).Value;
            obj.Material_beskrivelse_6 = gridQuestions.GetCell(0, 6).Value;
            obj.Material_beskrivelse_7 = gridQuestions.GetCell(0, 7).Value;
            obj.Material_beskrivelse_8 = gridQuestions.GetCell(0, 9).Value;
            obj.Material_beskrivelse_9 = gridQuestions.GetCell(0, 10).Value;
            obj.Material_beskrivelse_10 = gridQuestions.GetCell(0, 11).Value;
            obj.Material_beskrivelse_11 = gridQuestions.GetCell(0, ROW_INTRAORAL).Value;
            obj.Material_beskrivelse_12 = gridQuestions.GetCell(0, ROW_OTHER_X_RAY_1).Value;
            obj.Material_beskrivelse_13 = gridQuestions.GetCell(0, ROW_OTHER_X_RAY_2).Value;
            obj.Material_beskrivelse_14 = gridQuestions.GetCell(0, ROW_OTHER_X_RAY_3).Value;
            obj.Material_beskrivelse_15 = gridQuestions.GetCell(0, ROW_OTHER_X_RAY_4).Value;
            obj.Material_beskrivelse_16 = gridQuestions.GetCell(0, ROW_FACE).Value;
            obj.Material_beskrivelse_17 = gridQuestions.GetCell(0, ROW_MOUTH).Value;

            obj.Material_a_1 = gridQuestions.GetCell(1, 0).Value;
            obj.Material_a_2 = gridQuestions.GetCell(1, 1).Value;
            obj.Material_a_1 = gridQuestions.GetCell(1, 0).Value;
            obj.Material_a_2 = gridQuestions.GetCell(1, 1).Value;
            obj.Material_a_3 = gridQuestions.GetCell(1, 2).Value;
            obj.Material_a_4 = gridQuestions.GetCell(1, 4).Value;
            obj.Material_a_5 = gridQuestions.GetCell(1, 5).Value;
            obj.Material_a_6 = gridQuestions.GetCell(1, 6).Value;
            obj.Material_a_7 = gridQuestions.GetCell(1, 7).Value;
            obj.Material_a_8 = gridQuestions.GetCell(1, 9).Value;
            obj.Material_a_9 = gridQuestions.GetCell(1, 10).Value;
            obj.Material_a_10 = gridQuestions.GetCell(1, 11).Value;
            obj.Material_a_11 = gridQuestions.GetCell(1, ROW_INTRAORAL).Value;
            // For columns A to E, suffixes 12 and 13 come from the photo rows 18 and 19, and
            // suffixes 14 to 17 come from the other X-ray rows 13 to 16. This matches the cells
            // PopulateObject writes them to.
            obj.Material_a_12 = gridQuestions.GetCell(1, ROW_FACE).Value;
            obj.Material_a_13 = gridQuestions.GetCell(1, ROW_MOUTH).Value;
            obj.Material_a_14 = gridQuestions.GetCell(1, ROW_OTHER_X_RAY_1).Value;
            obj.Material_a_15 = gridQuestions.GetCell(1, ROW_OTHER_X_RAY_2).Value;
            obj.Material_a_16 = gridQuestions.GetCell(1, ROW_OTHER_X_RAY_3).Value;
            obj.Material_a_17 = gridQuestions.GetCell(1, ROW_OTHER_X_RAY_4).Value;

            // Column 2 (B) is read with the same row map as column 1.
            obj.Material_b_1 = gridQuestions.GetCell(2, 0).Value;
            obj.Material_b_2 = gridQuestions.GetCell(2, 1).Value;
            obj.Material_b_3 = gridQuestions.GetCell(2, 2).Value;
            obj.Material_b_4 = gridQuestions.GetCell(2, 4).Value;
            obj.Material_b_5 = gridQuestions.GetCell(2, 5).Value;
            obj.Material_b_6 = gridQuestions.GetCell(2, 6).Value;
            obj.Material_b_7 = gridQuestions.GetCell(2, 7).Value;
            obj.Material_b_8 = gridQuestions.GetCell(2, 9).Value;
            obj.Material_b_9 = gridQuestions.GetCell(2, 10).Value;
            obj.Material_b_10 = gridQuestions.GetCell(2, 11).Value;
            obj.Material_b_11 = gridQuestions.GetCell(2, ROW_INTRAORAL).Value;
            obj.Material_b_12 = gridQuestions.GetCell(2, ROW_FACE).Value;
            obj.Material_b_13 = gridQuestions.GetCell(2, ROW_MOUTH).Value;
            obj.Material_b_14 = gridQuestions.GetCell(2, ROW_OTHER_X_RAY_1).Value;
            obj.Material_b_15 = gridQuestions.GetCell(2, ROW_OTHER_X_RAY_2).Value;
            obj.Material_b_16 = gridQuestions.GetCell(2, ROW_OTHER_X_RAY_3).Value;
            obj.Material_b_17 = gridQuestions.GetCell(2, ROW_OTHER_X_RAY_4).Value;

            // Column 3 (C), same row map.
            obj.Material_c_1 = gridQuestions.GetCell(3, 0).Value;
            obj.Material_c_2 = gridQuestions.GetCell(3, 1).Value;
            obj.Material_c_3 = gridQuestions.GetCell(3, 2).Value;
            obj.Material_c_4 = gridQuestions.GetCell(3, 4).Value;
            obj.Material_c_5 = gridQuestions.GetCell(3, 5).Value;
            obj.Material_c_6 = gridQuestions.GetCell(3, 6).Value;
            obj.Material_c_7 = gridQuestions.GetCell(3, 7).Value;
            obj.Material_c_8 = gridQuestions.GetCell(3, 9).Value;
            obj.Material_c_9 = gridQuestions.GetCell(3, 10).Value;
            obj.Material_c_10 = gridQuestions.GetCell(3, 11).Value;
            obj.Material_c_11 = gridQuestions.GetCell(3, ROW_INTRAORAL).Value;
            obj.Material_c_12 = gridQuestions.GetCell(3, ROW_FACE).Value;
            obj.Material_c_13 = gridQuestions.GetCell(3, ROW_MOUTH).Value;
            obj.Material_c_14 = gridQuestions.GetCell(3, ROW_OTHER_X_RAY_1).Value;
            obj.Material_c_15 = gridQuestions.GetCell(3, ROW_OTHER_X_RAY_2).Value;
            obj.Material_c_16 = gridQuestions.GetCell(3, ROW_OTHER_X_RAY_3).Value;
            obj.Material_c_17 = gridQuestions.GetCell(3, ROW_OTHER_X_RAY_4).Value;

            // Column 4 (D), same row map.
            obj.Material_d_1 = gridQuestions.GetCell(4, 0).Value;
            obj.Material_d_2 = gridQuestions.GetCell(4, 1).Value;
            obj.Material_d_3 = gridQuestions.GetCell(4, 2).Value;
            obj.Material_d_4 = gridQuestions.GetCell(4, 4).Value;
            obj.Material_d_5 = gridQuestions.GetCell(4, 5).Value;
            obj.Material_d_6 = gridQuestions.GetCell(4, 6).Value;
            obj.Material_d_7 = gridQuestions.GetCell(4, 7).Value;
            obj.Material_d_8 = gridQuestions.GetCell(4, 9).Value;
            obj.Material_d_9 = gridQuestions.GetCell(4, 10).Value;
            obj.Material_d_10 = gridQuestions.GetCell(4, 11).Value;
            obj.Material_d_11 = gridQuestions.GetCell(4, ROW_INTRAORAL).Value;
            obj.Material_d_12 = gridQuestions.GetCell(4, ROW_FACE).Value;
            obj.Material_d_13 = gridQuestions.GetCell(4, ROW_MOUTH).Value;
            obj.Material_d_14 = gridQuestions.GetCell(4, ROW_OTHER_X_RAY_1).Value;
            obj.Material_d_15 = gridQuestions.GetCell(4, ROW_OTHER_X_RAY_2).Value;
            obj.Material_d_16 = gridQuestions.GetCell(4, ROW_OTHER_X_RAY_3).Value;
            obj.Material_d_17 = gridQuestions.GetCell(4, ROW_OTHER_X_RAY_4).Value;

            // Column 5 (E), the last column created by the header array in Init, is read with the
            // same row map as the other letter columns.
            obj.Material_e_1 = gridQuestions.GetCell(5, 0).Value;
            obj.Material_e_2 = gridQuestions.GetCell(5, 1).Value;
            obj.Material_e_3 = gridQuestions.GetCell(5, 2).Value;
            obj.Material_e_4 = gridQuestions.GetCell(5, 4).Value;
            obj.Material_e_5 = gridQuestions.GetCell(5, 5).Value;
            obj.Material_e_6 = gridQuestions.GetCell(5, 6).Value;
            obj.Material_e_7 = gridQuestions.GetCell(5, 7).Value;
            obj.Material_e_8 = gridQuestions.GetCell(5, 9).Value;
            obj.Material_e_9 = gridQuestions.GetCell(5, 10).Value;
            obj.Material_e_10 = gridQuestions.GetCell(5, 11).Value;
            obj.Material_e_11 = gridQuestions.GetCell(5, ROW_INTRAORAL).Value;
            obj.Material_e_12 = gridQuestions.GetCell(5, ROW_FACE).Value;
            obj.Material_e_13 = gridQuestions.GetCell(5, ROW_MOUTH).Value;
            obj.Material_e_14 = gridQuestions.GetCell(5, ROW_OTHER_X_RAY_1).Value;
            obj.Material_e_15 = gridQuestions.GetCell(5, ROW_OTHER_X_RAY_2).Value;
            obj.Material_e_16 = gridQuestions.GetCell(5, ROW_OTHER_X_RAY_3).Value;
            obj.Material_e_17 = gridQuestions.GetCell(5, ROW_OTHER_X_RAY_4).Value;
        }
    }
}
