/*
 * Collects the orthodontic form's entries into an OrtoSchemaDataObject, sets up its combo boxes
 * and keeps the grids' derived totals current. FillDataObject reads text boxes, check boxes, grid
 * cells and combo boxes into the object. Numeric fields are assigned only when the text parses as
 * a double. Combo boxes set up by PrepareComboBox carry a ComboBoxConfig in Tag, which
 * ComboBoxValue reads to build an OrtoKlassEventSpace; the rest are bound by InitComboBox and read
 * as plain strings. InitComboBoxes must therefore run before FillDataObject, and the cell-changed
 * handlers recompute sum and deviation cells as the user types.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Orto;

namespace PrireRel.CybeTor.Journal.UI.Orto.OrtoSchema
{
    /// <summary>
    /// Summary description for ctrlOrtoSchema.
    /// </summary>
    public partial class ctrlOrtoSchema : UserControl
    {
        /// <summary>
        /// Writes the form's current values into obj and returns that same instance. A blank or
        /// non-numeric numeric field is skipped rather than zeroed, so obj keeps whatever number it
        /// already held for that field.
        /// </summary>
        public OrtoSchemaDataObject FillDataObject(OrtoSchemaDataObject obj)
        {
            obj.Anamnese = oneLineTextBoxAnamnese.Text;
            obj.Morfologi = oneLineTextBoxMorfologi.Text;
            obj.Analyse = oneLineTextBoxAnalyse.Text;
            obj.Vækst = oneLineTextBoxVækst.Text;
            obj.Prædiktion = oneLineTextBoxPrædiktion.Text;
            obj.OrtoSerie = comboBoxSerie.Text;

            obj.Dentition_d = TextBoxDentitionD.Text;
            obj.Dentition_m = TextBoxDentitionM.Text;
            obj.Dentition_afvigelser = TextBoxDentitionAfvigelser.Text;
            obj.Aplasi = TextBoxAplasi.Text;
            // ComboBoxValue yields null when nothing usable is selected, so an empty combo box
            // stores null rather than an empty object.
            obj.Ektopi = ComboBoxValue(ComboBoxEktopi);
            obj.Invertering = TextBoxInv.Text;

            // GetCell takes column first, then row: columns 0 to 2 are read for rows 0 and 1,
            // while column 3, the row total from GridPlads_CellValueChangedEvent, is not stored.
            // IsNumeric and double.Parse both use the current culture, so a value that passes the
            // check also parses.
            if (IsNumeric(GridPlads.GetCell(0, 0).Value)) obj.Pladsokhøjre = double.Parse(GridPlads.GetCell(0, 0).Value);
            if (IsNumeric(GridPlads.GetCell(0, 1).Value)) obj.Pladsukhøjre = double.Parse(GridPlads.GetCell(0, 1).Value);
            if (IsNumeric(GridPlads.GetCell(1, 0).Value)) obj.Pladsokfront = double.Parse(GridPlads.GetCell(1, 0).Value);
            if (IsNumeric(GridPlads.GetCell(1, 1).Value)) obj.Pladsukfront = double.Parse(GridPlads.GetCell(1, 1).Value);
            if (IsNumeric(GridPlads.GetCell(2, 0).Value)) obj.Pladsokvenstre = double.Parse(GridPlads.GetCell(2, 0).Value);
            if (IsNumeric(GridPlads.GetCell(2, 1).Value)) obj.Pladsukvenstre = double.Parse(GridPlads.GetCell(2, 1).Value);

            obj.Okklsag6h = ComboBoxValue(ComboBoxOkklSag6H);
            obj.Okklsag3h = ComboBoxValue(ComboBoxOkklSag3H);
            obj.Okklverth = ComboBoxValue(ComboBoxOkklVertH);
            // The paired texts below are emptied by the CheckedChanged handlers whenever their
            // check box is cleared, so an unchecked box saves an empty string.
            obj.Kbh = CheckBoxKBH.Checked;
            obj.Sbh = CheckBoxSBH.Checked;
            obj.Textkbh = TextBoxKBH.Text;
            obj.Textsbh = TextBoxSBH.Text;
            if (IsNumeric(TextBoxHOB1P.Text)) obj.Hob1p = double.Parse(TextBoxHOB1P.Text);
            if (IsNumeric(TextBoxVOB1P.Text)) obj.Vob1p = double.Parse(TextBoxVOB1P.Text);
            if (IsNumeric(TextBoxHOBP1.Text)) obj.Hobp1 = double.Parse(TextBoxHOBP1.Text);
            if (IsNumeric(TextBoxVOBP1.Text)) obj.Vobp1 = double.Parse(TextBoxVOBP1.Text);

            obj.Okklsag6v = ComboBoxValue(ComboBoxOkklSag6V);
            obj.Okklsag3v = ComboBoxValue(ComboBoxOkklSag3V);
            obj.Okklvertv = ComboBoxValue(ComboBoxOkklVertV);
            obj.Kbv = CheckBoxKBV.Checked;
            obj.Sbv = CheckBoxSBV.Checked;
            obj.Textkbv = TextBoxKBV.Text;
            obj.Textsbv = TextBoxSBV.Text;
            obj.Okklusionforholdnote = TextBoxOkklusionForholdNote.Text;

            if (IsNumeric(TextBoxDiastema.Text)) obj.Diastema = double.Parse(TextBoxDiastema.Text);
            // Combo boxes bound with InitComboBox are read as their SelectedValue string; those
            // set up with PrepareComboBox go through ComboBoxValue instead. Each getter here must
            // match how InitComboBoxes set up that box.
            obj.Speeskkurve = ComboBoxValueAsString(comboBoxSpeeskKurve);
            // Columns 0 to 5 of rows 0 and 1 hold the entered values; columns 6 and 7 hold the
            // computed sum and deviation and are not saved.
            if (IsNumeric(gridBoltonBig.GetCell(0, 0).Value)) obj.Bolton_3h_ok = double.Parse(gridBoltonBig.GetCell(0, 0).Value);
            if (IsNumeric(gridBoltonBig.GetCell(1, 0).Value)) obj.Bolton_2h_ok = double.Parse(gridBoltonBig.GetCell(1, 0).Value);
            if (IsNumeric(gridBoltonBig.GetCell(2, 0).Value)) obj.Bolton_1h_ok = double.Parse(gridBoltonBig.GetCell(2, 0).Value);
            if (IsNumeric(gridBoltonBig.GetCell(3, 0).Value)) obj.Bolton_1v_ok = double.Parse(gridBoltonBig.GetCell(3, 0).Value);
            if (IsNumeric(gridBoltonBig.GetCell(4, 0).Value)) obj.Bolton_2v_ok = double.Parse(gridBoltonBig.GetCell(4, 0).Value);
            if (IsNumeric(gridBoltonBig.GetCell(5, 0).Value)) obj.Bolton_3v_ok = double.Parse(gridBoltonBig.GetCell(5, 0).Value);

            if (IsNumeric(gridBoltonBig.GetCell(0, 1).Value)) obj.Bolton_3h_uk = double.Parse(gridBoltonBig.GetCell(0, 1).Value);
            if (IsNumeric(gridBoltonBig.GetCell(1, 1).Value)) obj.Bolton_2h_uk = double.Parse(gridBoltonBig.GetCell(1, 1).Value);
            if (IsNumeric(gridBoltonBig.GetCell(2, 1).Value)) obj.Bolton_1h_uk = double.Parse(gridBoltonBig.GetCell(2, 1).Value);
            if (IsNumeric(gridBoltonBig.GetCell(3, 1).Value)) obj.Bolton_1v_uk = double.Parse(gridBoltonBig.GetCell(3, 1).Value);
            if (IsNumeric(gridBoltonBig.GetCell(4, 1).Value)) obj.Bolton_2v_uk = double.Parse(gridBoltonBig.GetCell(4, 1).Value);
            if (IsNumeric(gridBoltonBig.GetCell(5, 1).Value)) obj.Bolton_3v_uk = double.Parse(gridBoltonBig.GetCell(5, 1).Value);
            obj.CenterLineLow = CenterLineControlLow.Value;
            obj.CenterLineUp = CenterLineControlUp.Value;

            obj.Pladsforholdnote = TextBoxPladsforholdNote.Text;
            obj.Profile = ComboBoxValueAsString(ComboBoxProfile);
            obj.Lip = ComboBoxValue(ComboBoxLip);
            obj.Ansigtshøjde = ComboBoxValueAsString(ComboBoxAnsigtshøjde);
            obj.Læbelukke = ComboBoxValueAsString(ComboBoxLæbelukke);
            obj.Verticalinsicivrelation = ComboBoxValue(ComboBoxVerticalInsicivRelation);
            obj.Leading = ComboBoxValue(ComboBoxLeading);
            obj.Line = ComboBoxValueAsString(ComboBoxELine);
            obj.Læbefang = ComboBoxValueAsString(ComboBoxLæbefang);
            obj.Tmj = ComboBoxValue(ComboBoxTMJ);
            obj.TongueFunction = ComboBoxValue(ComboBoxTongueFunction);
            obj.Nasolab = ComboBoxValueAsString(ComboBoxNasolab);
            obj.Læbetrappe = ComboBoxValueAsString(ComboBoxLæbetrappe);
            obj.Mentalis = ComboBoxValueAsString(ComboBoxMentalis);
            obj.Asymmetri = checkBoxAsymmetri.Checked;
            obj.Vanersynkning = TextBoxVanerSynkning.Text;
            obj.Funktionandet = textBoxFunktionAndet.Text;
            obj.Diagnose = oneLineTextBoxDiagnose.Text;

            obj.Bicaries = CheckBoxBICaries.Checked;
            obj.Biparadont = CheckBoxBIParadont.Checked;
            obj.Bitraume = CheckBoxBITraume.Checked;
            obj.Exslid = CheckBoxExSlid.Checked;
            obj.Rodresorp = CheckBoxRodResorp.Checked;
            obj.Smerterkæbeled = CheckBoxSmerterKæbeled.Checked;
            obj.Tyggebesvær = CheckBoxTyggebesvær.Checked;
            obj.Talefejl = CheckBoxTalefejl.Checked;
            obj.Psykosocial = CheckBoxPsykosocial.Checked;
            obj.Psykosocialtekst = TextBoxPsykoSocialTekst.Text;
            obj.Fremadvandokfront = CheckBoxFremadvandOkFront.Checked;
            obj.Senudvikling = CheckBoxSenUdvikling.Checked;
            obj.Skævkæbe = CheckBoxSkævKæbe.Checked;
            obj.Særligeforhold = oneLineTextBoxSærligeForhold.Text;

            obj.Brrrvurdering = ComboBoxValueAsString(ComboBoxBRRRVurdering);
            obj.Bresvurdering = ComboBoxValueAsString(ComboBoxBRESVurdering);
            obj.Brpnobs = ComboBoxValueAsString(ComboBoxBRPNObs);
            obj.Brrrobs = ComboBoxValueAsString(ComboBoxBRRRObs);
            obj.Bresobs = ComboBoxValueAsString(ComboBoxBRESObs);
            obj.Brrrforhold = ComboBoxValueAsString(ComboBoxBRRRForhold);
            obj.Bresmh = ComboBoxValueAsString(ComboBoxBRESMH);

            obj.Phasegoal = textBoxPhaseGoal.Text;
            obj.Prognose = oneLineTextBoxPrognose.Text;
            obj.Evaluering = oneLineTextBoxEvaluering.Text;
            obj.Epikrise = oneLineEpikrise.Text;

            return obj;
        }

        /// <summary>
        /// Turns a combo box's choice into an OrtoKlassEventSpace, or null when there is no choice.
        /// The Tag test uses exact type equality, so a Tag that is a subclass of ComboBoxConfig, a
        /// TextBox, or null takes the plain SelectedValue path.
        /// </summary>
        static OrtoKlassEventSpace ComboBoxValue(PrireRel.Controls.ComboBox objCombo)
        {
            // note: Tag bliver brugt til at gemme ComboBox's relaterede TextBox og ordbog med navne for Symbol ID'er
            if (objCombo.Tag != null && objCombo.Tag.GetType().Equals(typeof(ComboBoxConfig)))
            {
                ComboBoxConfig c = (ComboBoxConfig)objCombo.Tag;
                // Text2Idx maps the displayed text to an index into PickList, with -1 meaning no
                // entry matched.
                int idx = c.Text2Idx(objCombo.Text);
                if (idx > -1)
                {
                    string classid = c.PickList[idx].ClassId.ToString();
                    // Only the configured note entry carries the extra note class ids and the
                    // combo box text; any other match stores just its class id.
                    if (c.HasNote && idx == c.NoteIdx)
                    {
                        return new OrtoKlassEventSpace(classid, c.NoteKlassId, c.NoteInPickListClassId, objCombo.Text);
                    }
                    else
                    {
                        return new OrtoKlassEventSpace(classid);
                    }
                }
                else if (objCombo.SelectedValue != null && objCombo.SelectedValue.ToString() != "0")
                {
                    return new OrtoKlassEventSpace(objCombo.SelectedValue.ToString());
                }
                else
                {
                    return null;
                }
            }
            else
            {
                if (objCombo.SelectedValue != null && objCombo.SelectedValue.ToString() != "0")
                {
                    return new OrtoKlassEventSpace(objCombo.SelectedValue.ToString());
                }
                else
                {
                    return null;
                }
            }
        }

        /// <summary>
        /// Unlike ComboBoxValue, this does not treat "0" as empty; only a null SelectedValue gives
        /// null.
        /// </summary>
        static string ComboBoxValueAsString(PrireRel.Controls.ComboBox objCombo)
        {
            if (objCombo.SelectedValue != null)
            {
                return objCombo.SelectedValue.ToString();
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// The twelve combo boxes read with ComboBoxValue get a ComboBoxConfig; the others are only
        /// data-bound. The four OkklSag boxes share a range, the same second id and an
        /// OkklSageComparer, while the other configs pass no comparer.
        /// </summary>
        void InitComboBoxes()
        {
            PrepareComboBox(ComboBoxEktopi, new ComboBoxConfig(OrtoSchemaDataObject.EctopiRange, "TMTDCA126", "TMTDCBC009", null));
            PrepareComboBox(ComboBoxOkklSag6H, new ComboBoxConfig(OrtoSchemaDataObject.OkklSagRange, "TMTDCA127", "TMTDCBAA08", new OkklSageComparer()));
            PrepareComboBox(ComboBoxOkklSag3H, new ComboBoxConfig(OrtoSchemaDataObject.OkklSagRange, "TMTDCA129", "TMTDCBAA08", new OkklSageComparer()));
            PrepareComboBox(ComboBoxOkklSag6V, new ComboBoxConfig(OrtoSchemaDataObject.OkklSagRange, "TMTDCA128", "TMTDCBAA08", new OkklSageComparer()));
            PrepareComboBox(ComboBoxOkklSag3V, new ComboBoxConfig(OrtoSchemaDataObject.OkklSagRange, "TMTDCA130", "TMTDCBAA08", new OkklSageComparer()));
            PrepareComboBox(ComboBoxOkklVertH, new ComboBoxConfig(OrtoSchemaDataObject.OkklVertRange, "TMTDCA131", "TMTDCBAB03", null));
            PrepareComboBox(ComboBoxOkklVertV, new ComboBoxConfig(OrtoSchemaDataObject.OkklVertRange, "TMTDCA132", "TMTDCBAB03", null));
            PrepareComboBox(ComboBoxLip, new ComboBoxConfig(OrtoSchemaDataObject.LæbefunktionRange, "TMTDCA133", "TMTDCBAH05", null));
            PrepareComboBox(ComboBoxVerticalInsicivRelation, new ComboBoxConfig(OrtoSchemaDataObject.VerticalIncisivrelationRange, "TMTDCA134", "TMTDCBAE05", null));
            PrepareComboBox(ComboBoxLeading, new ComboBoxConfig(OrtoSchemaDataObject.FøringMMRange, "TMTDCA135", "TMTDCBAD02", null));
            PrepareComboBox(ComboBoxTMJ, new ComboBoxConfig(OrtoSchemaDataObject.TMJRange, "TMTDCA136", "TMTDCBO004", null));
            PrepareComboBox(ComboBoxTongueFunction, new ComboBoxConfig(OrtoSchemaDataObject.TongueFunctionRange, "TMTDCA138", "TMTDCBBA03", null));
            InitComboBox(ComboBoxProfile, OrtoSchemaDataObject.ProfilRange);
            InitComboBox(comboBoxSpeeskKurve, OrtoSchemaDataObject.SpeeskRange);
            InitComboBox(ComboBoxAnsigtshøjde, OrtoSchemaDataObject.AnsigtshøjdeRange);
            InitComboBox(ComboBoxLæbelukke, OrtoSchemaDataObject.LæbelukkeRange);
            InitComboBox(ComboBoxELine, OrtoSchemaDataObject.LineRange);
            InitComboBox(ComboBoxLæbefang, OrtoSchemaDataObject.LæbefangRange);
            InitComboBox(ComboBoxNasolab, OrtoSchemaDataObject.NasolabialVinkelRange);
            InitComboBox(ComboBoxMentalis, OrtoSchemaDataObject.SmentilabialisRange);
            InitComboBox(ComboBoxLæbetrappe, OrtoSchemaDataObject.LæbeTrappeRange);
            InitComboBox(ComboBoxBRRRVurdering, OrtoSchemaDataObject.RodresorptionRange);
            InitComboBox(ComboBoxBRESVurdering, OrtoSchemaDataObject.EmaljeskaderRange);
            InitComboBox(ComboBoxBRPNObs, OrtoSchemaDataObject.PulpanekroseRange);
            InitComboBox(ComboBoxBRRRObs, OrtoSchemaDataObject.OBSRRange);
            InitComboBox(ComboBoxBRESObs, OrtoSchemaDataObject.OBSERange);
            InitComboBox(ComboBoxBRRRForhold, OrtoSchemaDataObject.ForholdsreglerRange);
            InitComboBox(ComboBoxBRESMH, OrtoSchemaDataObject.MundhygiejneRange);
            InitComboBox(comboBoxSerie, OrtoSchemaDataObject.OrtoSerieRange);
        }

        /// <summary>
        /// Binds the list so SelectedValue returns each item's ClassId while Term is shown. Setting
        /// Tag to tb, which is null by default, replaces any ComboBoxConfig, so ComboBoxValue would
        /// then use its SelectedValue path.
        /// </summary>
        static void InitComboBox(PrireRel.Controls.ComboBox cb, ArrayList al, PrireRel.Controls.TextBox tb = null)
        {
            cb.DataSource = al;
            cb.DisplayMember = "Term";
            cb.ValueMember = "ClassId";
            cb.Tag = tb;
        }

        /// <summary>
        /// Same binding as the ArrayList overload, for arrays of JournalSymbolObject.
        /// </summary>
        static void InitComboBox(PrireRel.Controls.ComboBox cb, PrireRel.Journal.JournalSymbolObject[] al, PrireRel.Controls.TextBox tb = null)
        {
            cb.DataSource = al;
            cb.DisplayMember = "Term";
            cb.ValueMember = "ClassId";
            cb.Tag = tb;
        }

        static void PrepareComboBox(PrireRel.Controls.ComboBox cb, ComboBoxConfig cbc)
        {
            // Stores the config in Tag, which is where ComboBoxValue later looks for it, then
            // hands the combo box to the config's populate.
            cb.Tag = cbc;
            cbc.populate(cb);
        }

        private void CheckBoxKBH_CheckedChanged(object sender, EventArgs e)
        {
            // The same pattern repeats in the three handlers below: the text box is editable only
            // while its check box is checked, and clearing the check box also clears the text.
            TextBoxKBH.Enabled = CheckBoxKBH.Checked;
            if (!TextBoxKBH.Enabled) TextBoxKBH.Text = "";
        }

        private void CheckBoxSBH_CheckedChanged(object sender, EventArgs e)
        {
            TextBoxSBH.Enabled = CheckBoxSBH.Checked;
            if (!TextBoxSBH.Enabled) TextBoxSBH.Text = "";
        }

        private void CheckBoxKBV_CheckedChanged(object sender, EventArgs e)
        {
            TextBoxKBV.Enabled = CheckBoxKBV.Checked;
            if (!TextBoxKBV.Enabled) TextBoxKBV.Text = "";
        }

        private void CheckBoxSBV_CheckedChanged(object sender, EventArgs e)
        {
            TextBoxSBV.Enabled = CheckBoxSBV.Checked;
            if (!TextBoxSBV.Enabled) TextBoxSBV.Text = "";
        }

        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            // The null check avoids a NullReferenceException when nothing has subscribed to
            // ControlChanged. Subscribers receive null instead of EventArgs.
            if (ControlChanged != null)
                ControlChanged(this, null);
        }

        /// <summary>
        /// Writes the row's sum to column 6 and its deviation to column 7, and mirrors the
        /// deviation into column 0 of gridBoltonSmall. Example: row 0 sums to 92 and row 1 to 70;
        /// row 0 gets 92 - 70 / 0.772 ≈ 1.326, and row 1 gets 70 - 92 × 0.772 = -1.024. Both are
        /// shown as "1.326" and "-1.024".
        /// </summary>
        void calcSumAndAfvigelse(int row)
        {
            double som = 0;
            if (row > -1)
            {
                som = calcSum(row);
                gridBoltonBig.GetCell(6, row).Value = som.ToString();

                double afv = 0;
                // Any row other than 0 or 1 keeps afv at 0 and shows "0.000".
                if (row == 0)
                {
                    afv = som - (calcSum(1) / 0.772);
                }
                else if (row == 1)
                {
                    afv = afv = som - (calcSum(0) * 0.772);
                }
                gridBoltonBig.GetCell(7, row).Value = afv.ToString("0.000");
                gridBoltonSmall.GetCell(0, row).Value = afv.ToString("0.000");
            }
        }

        double calcSum(int row)
        {
            double ret = 0.0d;
            // Only columns 0 to 5 are summed, because columns 6 and 7 hold this method's own
            // outputs. Blank or non-numeric cells count as 0.
            for (int i = 0; i < 6; i++)
            {
                String tal = gridBoltonBig.GetCell(i, row).Value;
                if (IsNumeric(tal))
                {
                    ret += Double.Parse(tal);
                }
            }
            return ret;
        }

        private void gridBolton_CellValueChangedEvent(object sender, GridCellEventArgs e)
        {
            // Both rows are recomputed whatever cell changed, because each row's deviation uses
            // the other row's sum.
            calcSumAndAfvigelse(0);
            calcSumAndAfvigelse(1);
        }

        private void GridPlads_CellValueChangedEvent(object sender, GridCellEventArgs e)
        {
            // Only the edited row is re-totalled; a negative row index is ignored.
            int row = e.Row;
            if (row > -1)
            {
                double sum = 0;

                // Columns 0 to 2 are the inputs; column 3 receives the total and is left out of
                // the loop.
                for (int col = 0; col <= 2; col++)
                {
                    double temp;
                    try
                    {
                        // Double.Parse throws on empty, null or non-numeric text, and the catch
                        // counts such a cell as 0. Example: 2.5, blank and 1 give "3.5" in column
                        // 3.
                        temp = Double.Parse(GridPlads.GetCell(col, row).Value);
                    }
                    catch (Exception)
                    {
                        temp = 0;
                    }
                    sum += temp;
                }
                GridPlads.GetCell(3, row).Value = sum.ToString();
            }
        }

        /// <summary>
        /// Null counts as not numeric. It is true only for text that double.Parse accepts as a
        /// whole.
        /// </summary>
        private static bool IsNumeric(string subject)
        {
            if (subject == null) return false;
            double parsed;
            return double.TryParse(subject, out parsed);
        }

        private void buttonPladsBigSmall_Click(object sender, EventArgs e)
        {
            // The button text doubles as the toggle state, so MinimizeMaximizeBoltonGrid flips
            // between the two layouts on each click.
            MinimizeMaximizeBoltonGrid();
        }

        public void MinimizeMaximizeBoltonGrid()
        {
            // ">>" means the small layout is showing, so the full Bolton grid is shown and
            // GridPlads hidden. Any other button text switches to the small layout with GridPlads
            // visible.
            if (buttonPladsBigSmall.Text == ">>")
            {
                gridBoltonSmall.Visible = false;
                gridBoltonBig.Visible = true;
                GridPlads.Visible = false;
                // Changing the text here is what makes the next call take the opposite branch.
                buttonPladsBigSmall.Text = "<<";
            }
            else
            {
                gridBoltonBig.Visible = false;
                gridBoltonSmall.Visible = true;
                GridPlads.Visible = true;
                buttonPladsBigSmall.Text = ">>";
            }
        }

        public void SetAsViewOnly()
        {
            // Disables tab pages 1 and 3 as a whole. On TabPage2 only the direct children are
            // disabled one by one.
            TabPage1.Enabled = TabPage3.Enabled = false;
            foreach (Control c in TabPage2.Controls)
            {
                c.Enabled = false;
            }
            // groupBoxPhaseGoal and panel16 are re-enabled as containers, then each of their own
            // children is disabled individually. In Windows Forms a control inside a disabled
            // container is itself unusable.
            groupBoxPhaseGoal.Enabled = true;
            foreach (Control c in groupBoxPhaseGoal.Controls)
            {
                c.Enabled = false;
            }
            panel16.Enabled = true;
            foreach (Control c in panel16.Controls)
            {
                c.Enabled = false;
            }

            // textBoxPhaseGoal ends up enabled but read-only, so its text can be scrolled and
            // selected but not edited.
            textBoxPhaseGoal.Enabled = true;
            textBoxPhaseGoal.ReadOnly = true;
        }
    }
}
