/*
 * Carries one growth measurement (date, weight, height, head circumference, note and two flags)
 * and converts it to and from the journal's nested result format. getJournalInterventionResults
 * builds a single root result tagged with the schema's result type, with one sub-result per field
 * tagged with its element code. setFromResult reads such a tree back by matching those codes. The
 * element constants are the only link between a stored value and its property, so changing one
 * stops results already saved under the old code from being read into that property.
 */
using System;
using System.Collections.Generic;
using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;

namespace PrireRel.ObdeRa.Child.BM.GrowthChart
{
    public class JournalSchemaGrowthChartDataObject : JournalSchemaDataObject
    {

        #region Private fields

        /// <summary>
        /// Root result type; every element code below begins with it.
        /// </summary>
        private const string RESULT_TYPE = "TMSAA";
        private const string ELEM_TRANSFER_TO_CONTINUATION = "TMSAAA007";
        private const string ELEM_HEAD_CIRCUMFERENCE = "TMSAAA006";
        private const string ELEM_NOTE = "TMSAAA004";
        private const string ELEM_HEIGHT_IN_CM = "TMSAAA003";
        private const string ELEM_WEIGHT_IN_KG = "TMSAAA002";
        private const string ELEM_MEASUREMENT_DATE = "TMSAAA001";
        private const string ELEM_REFERRAL = "TMSAAA008";
        /// <summary>
        /// getJournalInterventionResults adds every field regardless of whether it was filled in,
        /// so an unset flag or measurement is stored as false or 0.
        /// </summary>
        private bool _transferToContinuation;
        private double _headCircumference;
        private string _note;
        private double _heightInCm;
        private double _weightInKg;
        private DateTime _measurementDate;
        private bool _referral;

        #endregion
        
        protected override string GetResultType()
        {
            return RESULT_TYPE;
        }

        public bool TransferToContinuation
        {
            get { return _transferToContinuation; }
            set { _transferToContinuation = value; }
        }

        public double HeadCircumference
        {
            get { return _headCircumference; }
            set { _headCircumference = value; }
        }

        public string Note
        {
            get { return _note; }
            set { _note= value; }
        }

        public double HeightInCm
        {
            get { return _heightInCm; }
            set { _heightInCm = value; }
        }

        public double WeightInKg
        {
            get { return _weightInKg; }
            set { _weightInKg = value; }
        }

        public DateTime MeassurementDate
        {
            get { return _measurementDate; }
            set { _measurementDate = value;}
        }

        public bool Referral
        {
            get { return _referral; }
            set { _referral = value; }
        }

        /// <summary>
        /// Always returns a one-element array. The seven sub-results are added in a fixed order,
        /// each wrapped by the archetype helper matching the property's type: BinarySimple for
        /// flags, DoubleSimple for numbers, StrSimple for the note and DateSimple for the date.
        /// </summary>
        public override JournalInterventionResultObject[] getJournalInterventionResults()
        {
            //1
            JournalInterventionResultObject rootJournalResult = new JournalInterventionResultObject();
            rootJournalResult.ResultType = RESULT_TYPE;
            rootJournalResult.SubResults = new List<JournalInterventionResultObject>();

            //1.1
            // TransferToContinuation
            rootJournalResult.SubResults.Add((new BinarySimple(ELEM_TRANSFER_TO_CONTINUATION, TransferToContinuation)).Result);

            //1.2
            // HeadCircumference
            rootJournalResult.SubResults.Add((new DoubleSimple(ELEM_HEAD_CIRCUMFERENCE, this.HeadCircumference)).Result);

            //1.3
            // Note
            rootJournalResult.SubResults.Add((new StrSimple(ELEM_NOTE, this.Note)).Result);

            //1.4
            // HeightInCm
            rootJournalResult.SubResults.Add((new DoubleSimple(ELEM_HEIGHT_IN_CM, this.HeightInCm)).Result);

            //1.5
            // WeightInKg
            rootJournalResult.SubResults.Add((new DoubleSimple(ELEM_WEIGHT_IN_KG, this.WeightInKg)).Result);

            //1.6
            // MeassurementDate
            rootJournalResult.SubResults.Add((new DateSimple(ELEM_MEASUREMENT_DATE, this.MeassurementDate)).Result);

            //1.7
            rootJournalResult.SubResults.Add((new BinarySimple(ELEM_REFERRAL, Referral)).Result);

            return (new JournalInterventionResultObject[] { rootJournalResult });
        }

        /// <summary>
        /// Only the first array element is read, so an empty array throws. Its SubResults list is
        /// sorted in place, which also reorders the caller's list. Sub-results with unknown codes
        /// are skipped, and fields with no matching sub-result keep their current values. If a code
        /// appears twice, the one that comes later after sorting wins, because each match simply
        /// overwrites the property.
        /// </summary>
        public override void setFromResult(JournalInterventionResultObject[] JIRO)
        {
            //1
            List<JournalInterventionResultObject> subResults = JIRO[0].SubResults;
            subResults.Sort(new InterventionResultSorter());

            foreach (JournalInterventionResultObject l in subResults)
            {
                //1.1
                //TransferToContinuation
                if (l.ResultType == ELEM_TRANSFER_TO_CONTINUATION)
                {
                    TransferToContinuation = (new BinarySimple(l)).BinaryValue;
                }
                //1.2
                //HeadCircumference
                else if (l.ResultType == ELEM_HEAD_CIRCUMFERENCE)
                {
                    HeadCircumference = (new DoubleSimple(l)).DoubleValue;
                }
                //1.3
                //Note
                else if (l.ResultType == ELEM_NOTE)
                {
                    Note = (new StrSimple(l)).StringValue;
                }
                //1.4
                //HeightInCm
                else if (l.ResultType == ELEM_HEIGHT_IN_CM)
                {
                    HeightInCm = (new DoubleSimple(l)).DoubleValue;
                }
                //1.5
                //WeightInKg
                else if (l.ResultType == ELEM_WEIGHT_IN_KG)
                {
                    WeightInKg = (new DoubleSimple(l)).DoubleValue;
                }
                //1.6
                //MeassurementDate
                else if (l.ResultType == ELEM_MEASUREMENT_DATE)
                {
                    MeassurementDate = (new DateSimple(l)).DateValue;
                }
                else if (l.ResultType == ELEM_REFERRAL)
                {
                    Referral = (new BinarySimple(l)).BinaryValue;
                }
            }

            // Clears the change flag last, so filling the properties above is not counted as an
            // unsaved edit.
            this.hasChanges = false;
        }

    }
}
