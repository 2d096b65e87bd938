using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Parent.BM.WellBeingSchema;
using PrireRel.ObdeRa.Parent.BM.WHOFiveWellBeingSchemaSchema;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa.Parent.UI.WHOFiveWellBeingSchema
{
    /// <summary>
    /// A container for all the necessary fields that must be referenced for each question.
    /// </summary>
    public class QuestionContainer
    {
        /// <summary>
        /// Reference number of the number TextBox column.
        /// </summary>
        public TextBox ScoreTextBox { get; set; }

        /// <summary>
        /// Reference number of the validation label.
        /// </summary>
        public Label ValidateLabel { get; set; }

        /// <summary>
        /// Reference number of the grouped checkbox column.
        /// </summary>
        public CheckBox[] Checkboxes { get; set; }

    }
}
