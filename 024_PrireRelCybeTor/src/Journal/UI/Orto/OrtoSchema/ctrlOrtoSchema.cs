/*
 * Loads an orthodontic schema record into a form of text boxes, combo boxes, check boxes, center
 * line controls and custom grids. Setup runs through InitControl and init, which build the grid
 * headers, run InitComboBoxes, and attach handlers that send input on four text boxes and the big
 * Bolton grid to JournalHelper.ValidateDecimalInput. FillGUI then copies each field of an
 * OrtoSchemaDataObject into its control and hands the Bolton values to the static
 * FillGUIWithBolton. Grid cells are reached by column and row index, so InitGrids must have run
 * before FillGUI writes any cell.
 */
namespace PrireRel.CybeTor.Journal.UI.Orto.OrtoSchema
{
    using System;
    using System.Collections;
    using System.Windows.Forms;

    using PrireRel.Controls;
    using PrireRel.CybeTor.Journal.BM.Orto;

    public partial class ctrlOrtoSchema : UserControl
    {
        /// <summary>
        /// The control changed.
        /// </summary>
        public event EventHandler ControlChanged;

        /// <summary>
        /// The init control.
        /// </summary>
        private void InitControl()
        {
            // All setup lives in init, and this wrapper adds no steps of its own, so any new setup
            // belongs in init.
            this.init();
        }

        /// <summary>
        /// The init.
        /// </summary>
        private void init()
        {
            // The grids are built first so that every column and row exists before FillGUI and
            // FillGUIWithBolton write cells through GetCell by index.
            this.InitGrids();

            // FillGUI matches stored terms against each combo box's Items, so combo setup must be
            // complete before a record is loaded.
            this.InitComboBoxes();

            // Bolton validation
            this.gridBoltonBig.ValidateInput += this.GridBoltonBig_ValidateInput;

            // Pladsforhold validation
            this.TextBoxVOBP1.ValidateInput += this.TextBoxVOBP1_ValidateInput;
            // The four Pladsforhold boxes share one rule: each handler passes its args straight to
            // JournalHelper.ValidateDecimalInput, so changing that helper changes all four boxes
            // and the Bolton grid together.
            this.TextBoxHOB1P.ValidateInput += this.TextBoxHOB1P_ValidateInput;
            this.TextBoxVOB1P.ValidateInput += this.TextBoxVOB1P_ValidateInput;
            // The handlers are attached with +=, so running init a second time would attach each
            // one again and the check would run twice per input.
            this.TextBoxHOBP1.ValidateInput += this.TextBoxHOBP1_ValidateInput;
        }

        /// <summary>
        /// The text box hobp 1 validate input.
        /// </summary>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="args">
        /// The args.
        /// </param>
        private void TextBoxHOBP1_ValidateInput(object sender, ValidateInputEventArgs args)
        {
            // Sender is ignored, so the outcome depends only on the args and is identical for
            // every box wired to this method.
            JournalHelper.ValidateDecimalInput(args);
        }

        /// <summary>
        /// The text box vob 1 p_ validate input.
        /// </summary>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="args">
        /// The args.
        /// </param>
        private void TextBoxVOB1P_ValidateInput(object sender, ValidateInputEventArgs args)
        {
            // Same single call as the other Pladsforhold handlers, kept as a separate method per
            // text box.
            JournalHelper.ValidateDecimalInput(args);
        }

        /// <summary>
        /// The text box hob 1 p_ validate input.
        /// </summary>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="args">
        /// The args.
        /// </param>
        private void TextBoxHOB1P_ValidateInput(object sender, ValidateInputEventArgs args)
        {
            // Same forwarding as the other handlers; any rule specific to this box would have to
            // be added here, before or after the shared call.
            JournalHelper.ValidateDecimalInput(args);
        }

        /// <summary>
        /// The text box vobp 1_ validate input.
        /// </summary>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="args">
        /// The args.
        /// </param>
        private void TextBoxVOBP1_ValidateInput(object sender, ValidateInputEventArgs args)
        {
            // Identical to the other three Pladsforhold handlers; only the subscription in init
            // ties it to TextBoxVOBP1.
            JournalHelper.ValidateDecimalInput(args);
        }

        /// <summary>
        /// The grid bolton big_ validate input.
        /// </summary>
        /// <param name="sender">
        /// The sender.
        /// </param>
        /// <param name="args">
        /// The args.
        /// </param>
        private void GridBoltonBig_ValidateInput(object sender, ValidateInputEventArgs args)
        {
            // The handler does not look at sender or at a cell position, so the same decimal check
            // covers every cell of gridBoltonBig that raises the event, including the Sum and
            // Bolton afvigelse columns.
            JournalHelper.ValidateDecimalInput(args);
        }

        /// <summary>
        /// Initialize the grids for ortho schema dentition
        /// </summary>
        private void InitGrids()
        {
            // Pladsforhold Grid
            var pladsColumns = new[] { "Højre", "Incisiver", "Venstre", "Ialt" };
            // All four grids share this array: row 0 is OK and row 1 is UK, which is the second
            // index that FillGUI and FillGUIWithBolton pass to GetCell.
            var rows = new[] { "OK", "UK" };
            // GridPlads gets four columns; FillGUI writes only columns 0 to 2 (Højre, Incisiver,
            // Venstre) in both rows and never writes column 3 (Ialt).
            this.GridPlads.InitGrid(pladsColumns, rows);
            this.GridPlads.Style = Grid.Styles.TransparentRows;

            // Dentition Grid
            var dentitionRows = new[] { "Incisiv stilling (inklination, rotation, kipning)", "Buccale segm. (symmetri, rotation, kipning)", "Tandbue form" };
            this.gridDentition.InitGrid(dentitionRows, rows);
            this.gridDentition.Style = Grid.Styles.TransparentRows;

            // Bolton Grid
            var boltonSmallColumns = new[] { "Bolton afvigelse (mm)" };
            // Eight columns: indexes 0 to 2 carry the headers 3, 2, 1 and take the h fields,
            // indexes 3 to 5 carry 1, 2, 3 and take the v fields, 6 is Sum and 7 is Bolton
            // afvigelse.
            var boltonBigColumns = new[] { "3", "2", "1", "1", "2", "3", "Sum", "Bolton afvigelse" };
            // The small Bolton grid is one column by the same two rows.
            this.gridBoltonSmall.InitGrid(boltonSmallColumns, rows);
            this.gridBoltonSmall.Style = Grid.Styles.TransparentRows;

            // This header order must stay in step with the column indexes hard-coded in
            // FillGUIWithBolton, or stored values would appear under the wrong headings.
            this.gridBoltonBig.InitGrid(boltonBigColumns, rows);
            this.gridBoltonBig.Style = Grid.Styles.TransparentRows;

            // Called only after gridBoltonBig has its columns, once with 0 and once with 1, the
            // two indexes of rows.
            calcSumAndAfvigelse(0);
            calcSumAndAfvigelse(1);
        }

        /// <summary>
        /// The fill gui.
        /// </summary>
        /// <param name="obj">
        /// The obj.
        /// </param>
        public void FillGUI(OrtoSchemaDataObject obj)
        {
            // A
            if (obj.Anamnese != null)
            {
                // Every field below is copied only when present: a null string or a nullable with
                // no value leaves the control untouched, so values left from an earlier record
                // stay visible. A null obj throws NullReferenceException at this first access.
                this.oneLineTextBoxAnamnese.Text = obj.Anamnese;
            }

            // B
            if (obj.Morfologi != null)
            {
                this.oneLineTextBoxMorfologi.Text = obj.Morfologi;
            }

            // C
            if (obj.Analyse != null)
            {
                this.oneLineTextBoxAnalyse.Text = obj.Analyse;
            }

            // D
            if (obj.Vækst != null)
            {
                this.oneLineTextBoxVækst.Text = obj.Vækst;
            }

            // E
            if (obj.Prædiktion != null)
            {
                this.oneLineTextBoxPrædiktion.Text = obj.Prædiktion;
            }

            // Serie
            if (obj.OrtoSerie != null)
            {
                // The series is assigned through Text rather than SelectedIndex, so the stored
                // string is matched against the items by its text.
                this.comboBoxSerie.Text = obj.OrtoSerie;
            }

            // Dentition
            // F
            if (obj.Dentition_d != null)
            {
                this.TextBoxDentitionD.Text = obj.Dentition_d;
            }

            if (obj.Dentition_m != null)
            {
                this.TextBoxDentitionM.Text = obj.Dentition_m;
            }

            if (obj.Dentition_afvigelser != null)
            {
                this.TextBoxDentitionAfvigelser.Text = obj.Dentition_afvigelser;
            }

            if (obj.Aplasi != null)
            {
                this.TextBoxAplasi.Text = obj.Aplasi;
            }

            // G
            if (obj.Ektopi != null)
            {
                // A term with HasNote carries free text, which goes into the combo's Text;
                // otherwise the term is looked up in the combo's item list and the position found
                // becomes SelectedIndex.
                if (obj.Ektopi.HasNote)
                {
                    this.ComboBoxEktopi.Text = obj.Ektopi.CustomNote;
                }
                else
                {
                    // new ArrayList(Items) copies the item references into an IList for
                    // IndexValueOfTerm; its result goes straight into SelectedIndex, and WinForms
                    // throws ArgumentOutOfRangeException for anything below -1 or at or above the
                    // item count.
                    this.ComboBoxEktopi.SelectedIndex = obj.Ektopi.IndexValueOfTerm(new ArrayList(this.ComboBoxEktopi.Items));
                }
            }

            if (obj.Invertering != null)
            {
                this.TextBoxInv.Text = obj.Invertering;
            }

            // Dentition Grid
            if (obj.Pladsokhøjre.HasValue)
            {
                this.gridDentition.Text = obj.Pladsokhøjre.ToString();
            }

            if (obj.Pladsukhøjre.HasValue)
            {
                this.gridDentition.Text = obj.Pladsukhøjre.ToString();
            }

            if (obj.Pladsokfront.HasValue)
            {
                this.gridDentition.Text = obj.Pladsokfront.ToString();
            }

            if (obj.Pladsukfront.HasValue)
            {
                this.gridDentition.Text = obj.Pladsukfront.ToString();
            }

            if (obj.Pladsokvenstre.HasValue)
            {
                this.gridDentition.Text = obj.Pladsokvenstre.ToString();
            }

            if (obj.Pladsukvenstre.HasValue)
            {
                this.gridDentition.Text = obj.Pladsukvenstre.ToString();
            }

            // H
            if (obj.Okklsag6h != null)
            {
                if (obj.Okklsag6h.HasNote)
                {
                    this.ComboBoxOkklSag6H.Text = obj.Okklsag6h.CustomNote;
                }
                else
                {
                    // Same note-or-index pattern as Ektopi, used for each of the occlusion combos
                    // in sections H and I.
                    this.ComboBoxOkklSag6H.SelectedIndex = obj.Okklsag6h.IndexValueOfTerm(new ArrayList(this.ComboBoxOkklSag6H.Items));
                }
            }

            if (obj.Okklsag3h != null)
            {
                if (obj.Okklsag3h.HasNote)
                {
                    this.ComboBoxOkklSag3H.Text = obj.Okklsag3h.CustomNote;
                }
                else
                {
                    this.ComboBoxOkklSag3H.SelectedIndex = obj.Okklsag3h.IndexValueOfTerm(new ArrayList(this.ComboBoxOkklSag3H.Items));
                }
            }

            if (obj.Okklverth != null)
            {
                if (obj.Okklverth.HasNote)
                {
                    this.ComboBoxOkklVertH.Text = obj.Okklverth.CustomNote;
                }
                else
                {
                    this.ComboBoxOkklVertH.SelectedIndex = obj.Okklverth.IndexValueOfTerm(new ArrayList(this.ComboBoxOkklVertH.Items));
                }
            }

            if (obj.Kbh.HasValue)
            {
                // A stored true or false sets the tick; a null leaves the check box as it was
                // rather than clearing it.
                this.CheckBoxKBH.Checked = obj.Kbh.Value;
            }

            if (obj.Sbh.HasValue)
            {
                this.CheckBoxSBH.Checked = obj.Sbh.Value;
            }

            if (obj.Textkbh != null)
            {
                this.TextBoxKBH.Text = obj.Textkbh;
            }

            if (obj.Textsbh != null)
            {
                this.TextBoxSBH.Text = obj.Textsbh;
            }

            if (obj.Hob1p.HasValue)
            {
                // Nullable numbers are written as the ToString of their value; these four boxes
                // are the ones wired to decimal validation in init.
                this.TextBoxHOB1P.Text = obj.Hob1p.ToString();
            }

            if (obj.Vob1p.HasValue)
            {
                this.TextBoxVOB1P.Text = obj.Vob1p.ToString();
            }

            if (obj.Hobp1.HasValue)
            {
                this.TextBoxHOBP1.Text = obj.Hobp1.ToString();
            }

            if (obj.Vobp1.HasValue)
            {
                this.TextBoxVOBP1.Text = obj.Vobp1.ToString();
            }

            // I
            if (obj.Okklsag6v != null)
            {
                if (obj.Okklsag6v.HasNote)
                {
                    this.ComboBoxOkklSag6V.Text = obj.Okklsag6v.CustomNote;
                }
                else
                {
                    this.ComboBoxOkklSag6V.SelectedIndex = obj.Okklsag6v.IndexValueOfTerm(new ArrayList(this.ComboBoxOkklSag6V.Items));
                }
            }

            if (obj.Okklsag3v != null)
            {
                if (obj.Okklsag3v.HasNote)
                {
                    this.ComboBoxOkklSag3V.Text = obj.Okklsag3v.CustomNote;
                }
                else
                {
                    this.ComboBoxOkklSag3V.SelectedIndex = obj.Okklsag3v.IndexValueOfTerm(new ArrayList(this.ComboBoxOkklSag3V.Items));
                }
            }

            if (obj.Okklvertv != null)
            {
                if (obj.Okklvertv.HasNote)
                {
                    this.ComboBoxOkklVertV.Text = obj.Okklvertv.CustomNote;
                }
                else
                {
                    this.ComboBoxOkklVertV.SelectedIndex = obj.Okklvertv.IndexValueOfTerm(new ArrayList(this.ComboBoxOkklVertV.Items));
                }
            }

            if (obj.Kbv.HasValue)
            {
                this.CheckBoxKBV.Checked = obj.Kbv.Value;
            }

            if (obj.Sbv.HasValue)
            {
                this.CheckBoxSBV.Checked = obj.Sbv.Value;
            }

            if (obj.Textkbv != null)
            {
                this.TextBoxKBV.Text = obj.Textkbv;
            }

            if (obj.Textsbv != null)
            {
                this.TextBoxSBV.Text = obj.Textsbv;
            }

            // J
            if (obj.Okklusionforholdnote != null)
            {
                this.TextBoxOkklusionForholdNote.Text = obj.Okklusionforholdnote;
            }

            if (obj.Diastema.HasValue)
            {
                // Diastema is shown with its value's ToString, the same way as the Pladsforhold
                // boxes.
                this.TextBoxDiastema.Text = obj.Diastema.ToString();
            }

            if (obj.Speeskkurve != null)
            {
                // Set through SelectedValue, so the item is chosen by its value rather than by the
                // term lookup or by free text.
                this.comboBoxSpeeskKurve.SelectedValue = obj.Speeskkurve;
            }

            // Pladsforhold Grid
            if (obj.Pladsokhøjre.HasValue)
            {
                // GetCell takes the column first and the row second: (0, 0) is Højre in the OK row
                // and (0, 1) is Højre in the UK row, matching the header order from InitGrids.
                this.GridPlads.GetCell(0, 0).Value = obj.Pladsokhøjre.ToString();
            }

            if (obj.Pladsukhøjre.HasValue)
            {
                this.GridPlads.GetCell(0, 1).Value = obj.Pladsukhøjre.ToString();
            }

            if (obj.Pladsokfront.HasValue)
            {
                // Column 1 is Incisiver, the front values.
                this.GridPlads.GetCell(1, 0).Value = obj.Pladsokfront.ToString();
            }

            if (obj.Pladsukfront.HasValue)
            {
                this.GridPlads.GetCell(1, 1).Value = obj.Pladsukfront.ToString();
            }

            if (obj.Pladsokvenstre.HasValue)
            {
                // Column 2 is Venstre; column 3 (Ialt) is not filled from the record.
                this.GridPlads.GetCell(2, 0).Value = obj.Pladsokvenstre.ToString();
            }

            if (obj.Pladsukvenstre.HasValue)
            {
                this.GridPlads.GetCell(2, 1).Value = obj.Pladsukvenstre.ToString();
            }

            // The Bolton cells are filled by the static helper, which needs only the data object
            // and a grid laid out like gridBoltonBig.
            FillGUIWithBolton(obj, this.gridBoltonBig);

            if (obj.CenterLineLow.HasValue)
            {
                // Each center line control receives the plain value only when one is stored.
                this.CenterLineControlLow.Value = obj.CenterLineLow.Value;
            }

            if (obj.CenterLineUp.HasValue)
            {
                this.CenterLineControlUp.Value = obj.CenterLineUp.Value;
            }

            if (obj.Pladsforholdnote != null)
            {
                this.TextBoxPladsforholdNote.Text = obj.Pladsforholdnote;
            }

            // Ydre EGG
            // K
            if (obj.Profile != null)
            {
                // Profile, Ansigtshøjde and Læbelukke are chosen by SelectedValue; Lip uses the
                // note-or-index pattern.
                this.ComboBoxProfile.SelectedValue = obj.Profile;
            }

            if (obj.Lip != null)
            {
                if (obj.Lip.HasNote)
                {
                    this.ComboBoxLip.Text = obj.Lip.CustomNote;
                }
                else
                {
                    this.ComboBoxLip.SelectedIndex = obj.Lip.IndexValueOfTerm(new ArrayList(this.ComboBoxLip.Items));
                }
            }

            if (obj.Ansigtshøjde != null)
            {
                this.ComboBoxAnsigtshøjde.SelectedValue = obj.Ansigtshøjde;
            }

            if (obj.Læbelukke != null)
            {
                this.ComboBoxLæbelukke.SelectedValue = obj.Læbelukke;
            }

            // L             
            if (obj.Verticalinsicivrelation != null)
            {
                if (obj.Verticalinsicivrelation.HasNote)
                {
                    this.ComboBoxVerticalInsicivRelation.Text = obj.Verticalinsicivrelation.CustomNote;
                }
                else
                {
                    // The L section mixes both styles: combos backed by a term object use HasNote
                    // or the index lookup, and the plain ones use SelectedValue.
                    this.ComboBoxVerticalInsicivRelation.SelectedIndex = obj.Verticalinsicivrelation.IndexValueOfTerm(new ArrayList(this.ComboBoxVerticalInsicivRelation.Items));
                }
            }

            if (obj.Leading != null)
            {
                if (obj.Leading.HasNote)
                {
                    this.ComboBoxLeading.Text = obj.Leading.CustomNote;
                }
                else
                {
                    this.ComboBoxLeading.SelectedIndex = obj.Leading.IndexValueOfTerm(new ArrayList(this.ComboBoxLeading.Items));
                }
            }

            if (obj.Line != null)
            {
                this.ComboBoxELine.SelectedValue = obj.Line;
            }

            if (obj.Læbefang != null)
            {
                this.ComboBoxLæbefang.SelectedValue = obj.Læbefang;
            }

            if (obj.Tmj != null)
            {
                if (obj.Tmj.HasNote)
                {
                    this.ComboBoxTMJ.Text = obj.Tmj.CustomNote;
                }
                else
                {
                    this.ComboBoxTMJ.SelectedIndex = obj.Tmj.IndexValueOfTerm(new ArrayList(this.ComboBoxTMJ.Items));
                }
            }

            if (obj.TongueFunction != null)
            {
                if (obj.TongueFunction.HasNote)
                {
                    this.ComboBoxTongueFunction.Text = obj.TongueFunction.CustomNote;
                }
                else
                {
                    this.ComboBoxTongueFunction.SelectedIndex = obj.TongueFunction.IndexValueOfTerm(new ArrayList(this.ComboBoxTongueFunction.Items));
                }
            }

            if (obj.Nasolab != null)
            {
                this.ComboBoxNasolab.SelectedValue = obj.Nasolab;
            }

            if (obj.Læbetrappe != null)
            {
                this.ComboBoxLæbetrappe.SelectedValue = obj.Læbetrappe;
            }

            if (obj.Mentalis != null)
            {
                this.ComboBoxMentalis.SelectedValue = obj.Mentalis;
            }

            // N 
            if (obj.Asymmetri.HasValue)
            {
                // Section N holds one nullable tick and two free-text boxes, each copied only when
                // present.
                this.checkBoxAsymmetri.Checked = obj.Asymmetri.Value;
            }

            if (obj.Vanersynkning != null)
            {
                this.TextBoxVanerSynkning.Text = obj.Vanersynkning;
            }

            if (obj.Funktionandet != null)
            {
                this.textBoxFunktionAndet.Text = obj.Funktionandet;
            }

            // O
            if (obj.Diagnose != null)
            {
                this.oneLineTextBoxDiagnose.Text = obj.Diagnose;
            }

            // P
            if (obj.Bicaries.HasValue)
            {
                // Every section P flag is a nullable boolean copied the same way, so a missing
                // flag never clears a tick left from a previous record.
                this.CheckBoxBICaries.Checked = obj.Bicaries.Value;
            }

            if (obj.Biparadont.HasValue)
            {
                this.CheckBoxBIParadont.Checked = obj.Biparadont.Value;
            }

            if (obj.Bitraume.HasValue)
            {
                this.CheckBoxBITraume.Checked = obj.Bitraume.Value;
            }

            if (obj.Exslid.HasValue)
            {
                this.CheckBoxExSlid.Checked = obj.Exslid.Value;
            }

            if (obj.Rodresorp.HasValue)
            {
                this.CheckBoxRodResorp.Checked = obj.Rodresorp.Value;
            }

            if (obj.Smerterkæbeled.HasValue)
            {
                this.CheckBoxSmerterKæbeled.Checked = obj.Smerterkæbeled.Value;
            }

            if (obj.Tyggebesvær.HasValue)
            {
                this.CheckBoxTyggebesvær.Checked = obj.Tyggebesvær.Value;
            }

            if (obj.Talefejl.HasValue)
            {
                this.CheckBoxTalefejl.Checked = obj.Talefejl.Value;
            }

            if (obj.Psykosocial.HasValue)
            {
                this.CheckBoxPsykosocial.Checked = obj.Psykosocial.Value;
            }

            if (obj.Psykosocialtekst != null)
            {
                this.TextBoxPsykoSocialTekst.Text = obj.Psykosocialtekst;
            }

            if (obj.Fremadvandokfront.HasValue)
            {
                this.CheckBoxFremadvandOkFront.Checked = obj.Fremadvandokfront.Value;
            }

            if (obj.Senudvikling.HasValue)
            {
                this.CheckBoxSenUdvikling.Checked = obj.Senudvikling.Value;
            }

            if (obj.Skævkæbe.HasValue)
            {
                this.CheckBoxSkævKæbe.Checked = obj.Skævkæbe.Value;
            }
            
            if (obj.Særligeforhold != null)
            {
                this.oneLineTextBoxSærligeForhold.Text = obj.Særligeforhold;
            }

            // Q
            if (obj.Brrrvurdering != null)
            {
                // All section Q combos are set by SelectedValue with no term lookup.
                this.ComboBoxBRRRVurdering.SelectedValue = obj.Brrrvurdering;
            }

            if (obj.Bresvurdering != null)
            {
                this.ComboBoxBRESVurdering.SelectedValue = obj.Bresvurdering;
            }

            if (obj.Brpnobs != null)
            {
                this.ComboBoxBRPNObs.SelectedValue = obj.Brpnobs;
            }

            if (obj.Brrrobs != null)
            {
                this.ComboBoxBRRRObs.SelectedValue = obj.Brrrobs;
            }

            if (obj.Bresobs != null)
            {
                this.ComboBoxBRESObs.SelectedValue = obj.Bresobs;
            }

            if (obj.Brrrforhold != null)
            {
                this.ComboBoxBRRRForhold.SelectedValue = obj.Brrrforhold;
            }

            if (obj.Bresmh != null)
            {
                this.ComboBoxBRESMH.SelectedValue = obj.Bresmh;
            }

            // R
            if (obj.Phasegoal != null)
            {
                this.textBoxPhaseGoal.Text = obj.Phasegoal;
            }

            // S
            if (obj.Prognose != null)
            {
                // Prognose and Evaluering are plain text copies, guarded by null like the others.
                this.oneLineTextBoxPrognose.Text = obj.Prognose;
            }

            if (obj.Evaluering != null)
            {
                this.oneLineTextBoxEvaluering.Text = obj.Evaluering;
            }

            // T
            if (obj.Epikrise != null)
            {
                // FillGUI itself does not call calcSumAndAfvigelse after writing the Bolton cells.
                this.oneLineEpikrise.Text = obj.Epikrise;
            }
        }

        /// <summary>
        /// The fill gui with bolton.
        /// </summary>
        /// <param name="ortoSchemaDataObject">
        /// The orto schema data object.
        /// </param>
        /// <param name="grid">
        /// The grid.
        /// </param>
        public static void FillGUIWithBolton(OrtoSchemaDataObject ortoSchemaDataObject, Grid grid)
        {
            // Neither argument is checked for null; a null data object or grid throws
            // NullReferenceException on the first access. Column index follows the header order 3,
            // 2, 1, 1, 2, 3, so the h fields go to columns 0 to 2 and the v fields to columns 3 to
            // 5, with row 0 for ok and row 1 for uk.
            if (ortoSchemaDataObject.Bolton_3h_ok.HasValue)
            {
                // .Value.ToString() writes the number as plain text; columns 6 (Sum) and 7 (Bolton
                // afvigelse) are never written here.
                grid.GetCell(0, 0).Value = ortoSchemaDataObject.Bolton_3h_ok.Value.ToString();
            }

            if (ortoSchemaDataObject.Bolton_2h_ok.HasValue)
            {
                grid.GetCell(1, 0).Value = ortoSchemaDataObject.Bolton_2h_ok.Value.ToString();
            }

            if (ortoSchemaDataObject.Bolton_1h_ok.HasValue)
            {
                grid.GetCell(2, 0).Value = ortoSchemaDataObject.Bolton_1h_ok.Value.ToString();
            }

            if (ortoSchemaDataObject.Bolton_1v_ok.HasValue)
            {
                // Column 3 is the first v column, under the second '1' header.
                grid.GetCell(3, 0).Value = ortoSchemaDataObject.Bolton_1v_ok.Value.ToString();
            }

            if (ortoSchemaDataObject.Bolton_2v_ok.HasValue)
            {
                grid.GetCell(4, 0).Value = ortoSchemaDataObject.Bolton_2v_ok.Value.ToString();
            }

            if (ortoSchemaDataObject.Bolton_3v_ok.HasValue)
            {
                grid.GetCell(5, 0).Value = ortoSchemaDataObject.Bolton_3v_ok.Value.ToString();
            }

            // The UK row repeats the same column mapping with row index 1.
            if (ortoSchemaDataObject.Bolton_3h_uk.HasValue)
            {
                grid.GetCell(0, 1).Value = ortoSchemaDataObject.Bolton_3h_uk.Value.ToString();
            }

            if (ortoSchemaDataObject.Bolton_2h_uk.HasValue)
            {
                grid.GetCell(1, 1).Value = ortoSchemaDataObject.Bolton_2h_uk.Value.ToString();
            }

            if (ortoSchemaDataObject.Bolton_1h_uk.HasValue)
            {
                grid.GetCell(2, 1).Value = ortoSchemaDataObject.Bolton_1h_uk.Value.ToString();
            }

            if (ortoSchemaDataObject.Bolton_1v_uk.HasValue)
            {
                grid.GetCell(3, 1).Value = ortoSchemaDataObject.Bolton_1v_uk.Value.ToString();
            }

            if (ortoSchemaDataObject.Bolton_2v_uk.HasValue)
            {
                // For example, Bolton_2v_uk lands in GetCell(4, 1): under the second '2' header,
                // in the UK row.
                grid.GetCell(4, 1).Value = ortoSchemaDataObject.Bolton_2v_uk.Value.ToString();
            }

            if (ortoSchemaDataObject.Bolton_3v_uk.HasValue)
            {
                // The last data cell, (5, 1), sits under the second '3' header, just before the
                // Sum column.
                grid.GetCell(5, 1).Value = ortoSchemaDataObject.Bolton_3v_uk.Value.ToString();
            }
        }
    }
}
