using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Parent.UI.ParentWelfareSchema
{
    /// <summary>
    /// One question row of the parent-welfare schemas: the question text and one answer box per
    /// visit (BA, A1, B1, C1, D1, in the order of the visitation-type enums, so the enum value is
    /// the column index). EnableAnswerXX says whether the question is asked at that visit; a box
    /// of a visit where it is not asked is hidden.
    /// </summary>
    public class ParentWelfareSchemaQuestion : UserControl
    {
        private const int ColumnWidth = 50;

        private readonly Label labelQuestion;
        private readonly PrireRel.ObdeRa.Controls.CheckBox[] checkBoxes;
        private readonly bool[] shown = { true, true, true, true, true };

        public ParentWelfareSchemaQuestion()
        {
            labelQuestion = new Label();
            labelQuestion.AutoSize = false;
            labelQuestion.Dock = DockStyle.Fill;
            labelQuestion.TextAlign = ContentAlignment.MiddleLeft;

            checkBoxes = new PrireRel.ObdeRa.Controls.CheckBox[shown.Length];
            Panel panelAnswers = new Panel();
            panelAnswers.Dock = DockStyle.Right;
            panelAnswers.Width = ColumnWidth * shown.Length;
            for (int i = 0; i < checkBoxes.Length; i++)
            {
                PrireRel.ObdeRa.Controls.CheckBox checkBox = new PrireRel.ObdeRa.Controls.CheckBox();
                checkBox.Text = "";
                checkBox.Size = new Size(16, 16);
                checkBox.Location = new Point(i * ColumnWidth + (ColumnWidth - 16) / 2, 2);
                checkBoxes[i] = checkBox;
                panelAnswers.Controls.Add(checkBox);
            }

            Controls.Add(labelQuestion);
            Controls.Add(panelAnswers);
        }

        [Category("Appearance")]
        public string Question
        {
            get { return labelQuestion.Text; }
            set { labelQuestion.Text = value; }
        }

        [DefaultValue(true)]
        public bool EnableAnswerBA
        {
            get { return shown[0]; }
            set { Show(0, value); }
        }

        [DefaultValue(true)]
        public bool EnableAnswerA1
        {
            get { return shown[1]; }
            set { Show(1, value); }
        }

        [DefaultValue(true)]
        public bool EnableAnswerB1
        {
            get { return shown[2]; }
            set { Show(2, value); }
        }

        [DefaultValue(true)]
        public bool EnableAnswerC1
        {
            get { return shown[3]; }
            set { Show(3, value); }
        }

        [DefaultValue(true)]
        public bool EnableAnswerD1
        {
            get { return shown[4]; }
            set { Show(4, value); }
        }

        /// <summary>
        /// The answer box of one visit column (the visitation type's enum value).
        /// </summary>
        public System.Windows.Forms.CheckBox GetCheckBoxItem(int index)
        {
            return checkBoxes[index];
        }

        /// <summary>
        /// Makes one visit column editable or read-only.
        /// </summary>
        public void SetEnable(int index, bool enabled)
        {
            checkBoxes[index].Enabled = enabled;
        }

        private void Show(int index, bool value)
        {
            shown[index] = value;
            checkBoxes[index].Visible = value;
        }
    }
}
