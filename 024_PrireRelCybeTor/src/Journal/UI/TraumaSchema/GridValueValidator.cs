/*
 * Holds three string lists copied from the arrays given to a constructor: valid input values,
 * their inputSKSValue entries and their descriptions. Nothing checks that the three arrays have
 * equal lengths, so entries line up by index only if the caller makes them. The getters return the
 * lists themselves, so callers can change them.
 */
using System.Collections.Generic;
namespace PrireRel.CybeTor.Journal.UI.TraumaSchema
{
    public class GridValueValidator
    {
        #region properties

        private List<string> validInputValues;
        public List<string> ValidInputValues
        {
            get { return this.validInputValues; }
        }
        private List<string> inputValueDescriptions;
        public List<string> InputValueDescriptions
        {
            get { return inputValueDescriptions; }
        }
        private List<string> inputSKSValue;
        public List<string> InputSKSValue
        {
            get { return inputSKSValue; }
        }

        #endregion

        #region constructors

        /// <summary>
        /// Fills inputSKSValue with nulls, one per valid value: three values give a list of three
        /// nulls. A null validInputValues throws at .Length before the other constructor runs.
        /// </summary>
        public GridValueValidator(string[] validInputValues, string[] inputValueDescriptions)
            :this(validInputValues, new string[validInputValues.Length], inputValueDescriptions)
        {
        }

        /// <summary>
        /// The lists are copies, so later changes to the passed arrays do not reach them.
        /// </summary>
        public GridValueValidator(string[] validInputValues, string[] inputSKSValue, string[] inputValueDescriptions)
        {
            this.validInputValues = new List<string>(validInputValues);
            this.inputSKSValue = new List<string>(inputSKSValue);
            this.inputValueDescriptions = new List<string>(inputValueDescriptions);
        }

        #endregion
    }

}
