/*
 * Holds the result values of one journal item as a JournalInterventionResultObject whose
 * sub-results each carry a result type code. Reads are lazy: while the invalid flag is set,
 * getValue raises DataNeeded so a listener can supply the object through
 * JournalInterventionResult, which clears the flag. The typed get methods filter sub-results by
 * code and wrap them in StrSimple, IntegerSimple, DoubleSimple, DateSimple or LocationStrSimple.
 * The add methods build such wrappers and append their result objects, but only while GepjId is
 * negative.
 */
using System;
using System.Collections.Generic;
using PrireRel.Journal;
using System.Collections;
using PrireRel.Journal.ArcheTypes;
using log4net;
using System.Reflection;

namespace PrireRel.CybeTor.Journal.BM.Model
{
    /// <summary>
    /// Holds the result for a single executive journal item.
    /// </summary>
    public class ResultItem : JournalBaseItem
    {
        /// <summary>
        /// Root result object; it stays null until it is loaded or until the first add.
        /// </summary>
        private JournalInterventionResultObject jiro;

        /// <summary>
        /// Assigning here, even a null value, marks the item as loaded, so DataNeeded is not raised
        /// again.
        /// </summary>
        internal JournalInterventionResultObject JournalInterventionResult
        {
            get { return jiro; }
            set
            {
                jiro = value;
                invalid = false;
            }
        }

        public event EventHandler DataNeeded;
        /// <summary>
        /// Starts true, so the first read of any value raises DataNeeded.
        /// </summary>
        protected bool invalid = true;
        public InterventionItem ForFilterOnlyInterventionItem { get; set; }

        public ResultItem()
        {
        }

        /// <summary>
        /// Casts base.Status, so it throws InvalidCastException if the base holds a different
        /// status type.
        /// </summary>
        public new ResultStatusItem Status
        {
            get { return (ResultStatusItem)base.Status; }
        }

        /// <summary>
        /// Results have no location: both reading and writing throw NotSupportedException.
        /// </summary>
        public override LocationReference Location
        {
            get
            {
                throw new NotSupportedException("Location is not supported on results");
            }
            set
            {
                throw new NotSupportedException("Location is not supported on results");
            }
        }

        /// <summary>
        /// Prints GepjId and the code, and appends the term only if symbol is already set; it does
        /// not look one up.
        /// </summary>
        public override string ToString()
        {
            string ret = this.GetType().Name + " : GepjID " + this.GepjId + "; SKSKode : " + this.SKSCode;
            if (this.symbol != null)
                ret += " ; " + this.symbol.Term;
            return ret;
        }


        /// <summary>
        /// Raises DataNeeded only while invalid. With no handler attached nothing happens, and jiro
        /// stays as it was.
        /// </summary>
        protected virtual void OnDataNeeded()
        {
            if (this.invalid)
            {
                if (log.IsDebugEnabled)
                    log.Debug("We need to populate the item (" + this + "). Raising DataNeeded event");
                if (this.DataNeeded != null)
                    this.DataNeeded(this, null);
            }
        }


        /// <summary>
        /// Returns every sub-result whose ResultType equals the code exactly, in list order; for
        /// sub-results typed X, Y, X, a call with X yields the first and the third. When no result
        /// object exists after asking for data, it returns an empty array rather than null, so
        /// callers only need to test Length.
        /// </summary>
        private  JournalInterventionResultObject[] getValue(string ResultSKSCode)
        {
            // A DataNeeded handler that sets JournalInterventionResult clears invalid; otherwise
            // the flag stays true and every later read raises the event again.
            if (this.invalid)   
                this.OnDataNeeded();
            if (this.jiro == null)
            {
                log.Warn("JournalInterventionResult was null in getValue. Returning NULL");
                return new JournalInterventionResultObject[0];
            }

            ArrayList al = new ArrayList();

            foreach (JournalInterventionResultObject jiroa in this.jiro.SubResults)
            {
                JournalInterventionResultObject jiro = (JournalInterventionResultObject) jiroa;
                if (jiro.ResultType == ResultSKSCode)
                {
                    al.Add(jiro);
                }
            }
            return (JournalInterventionResultObject[])al.ToArray(typeof(JournalInterventionResultObject));
        }


        /// <summary>
        /// Single-value getters read only the first match and return null when there is none; the
        /// Array variants below convert every match and return an empty array instead.
        /// </summary>
        public string getStringValue(string ResultSKSCode)
        {
            JournalInterventionResultObject[] resultArray = this.getValue(ResultSKSCode);

            if (resultArray.Length != 0)
                return new StrSimple(resultArray[0]).StringValue;
            return null;
        }

        public string[] getStringValueArray(string ResultSKSCode)
        {
            JournalInterventionResultObject[] resultArray = this.getValue(ResultSKSCode);

            ArrayList al = new ArrayList();
            if (resultArray.Length != 0)
            {
                foreach (JournalInterventionResultObject jiroa in resultArray)
                    al.Add(new StrSimple(jiroa).StringValue);
            }
            return (string[])al.ToArray(typeof(string));
        }

        public int? getIntValue(string ResultSKSCode)
        {
            JournalInterventionResultObject[] resultArray = this.getValue(ResultSKSCode);

            if (resultArray.Length != 0)
                return new IntegerSimple(resultArray[0]).IntegerValue;
            return null;
        }

        public int[] getIntValueArray(string ResultSKSCode)
        {
            JournalInterventionResultObject[] resultArray = this.getValue(ResultSKSCode);

            ArrayList al = new ArrayList();
            if (resultArray.Length != 0)
            {
                foreach (JournalInterventionResultObject jiroa in resultArray)
                    al.Add(new IntegerSimple(jiroa).IntegerValue);
            }
            return (int[])al.ToArray(typeof(int));
        }

        public double? getDoubleValue(string ResultSKSCode)
        {
            JournalInterventionResultObject[] resultArray = this.getValue(ResultSKSCode);

            if (resultArray.Length != 0)
                return new DoubleSimple(resultArray[0]).DoubleValue;
            return null;
        }

        public double[] getDoubleValueArray(string ResultSKSCode)
        {
            JournalInterventionResultObject[] resultArray = this.getValue(ResultSKSCode);

            ArrayList al = new ArrayList();
            if (resultArray.Length != 0)
            {
                foreach (JournalInterventionResultObject jiroa in resultArray)
                    al.Add(new DoubleSimple(jiroa).DoubleValue);
            }
            return (double[])al.ToArray(typeof(double));
        }

        public DateTime? getDateValue(string ResultSKSCode)
        {
            JournalInterventionResultObject[] resultArray = this.getValue(ResultSKSCode);

            if (resultArray.Length != 0)
                return new DateSimple(resultArray[0]).DateValue;
            return null;
        }

        public DateTime[] getDateValueArray(string ResultSKSCode)
        {
            JournalInterventionResultObject[] resultArray = this.getValue(ResultSKSCode);

            ArrayList al = new ArrayList();
            if (resultArray.Length != 0)
            {
                foreach (JournalInterventionResultObject jiroa in resultArray)
                    al.Add(new DateSimple(jiroa).DateValue);
            }
            return (DateTime[])al.ToArray(typeof(DateTime));
        }

        /// <summary>
        /// Returns the wrapper itself rather than a plain value, and still only for the first
        /// match.
        /// </summary>
        public LocationStrSimple getLocationStrValue(string ResultSKSCode)
        {
            JournalInterventionResultObject[] resultArray = this.getValue(ResultSKSCode);

            if (resultArray.Length != 0)
                return new LocationStrSimple(resultArray[0]);
            return null;
        }
        public LocationStrSimple[] getLocationStrValueArray(string ResultSKSCode)
        {
            JournalInterventionResultObject[] resultArray = this.getValue(ResultSKSCode);

            ArrayList al = new ArrayList();
            if (resultArray.Length != 0)
            {
                foreach (JournalInterventionResultObject jiroa in resultArray)
                    al.Add(new LocationStrSimple(jiroa));
            }
            return (LocationStrSimple[])al.ToArray(typeof(LocationStrSimple));
        }


        /// <summary>
        /// Values can only be added while GepjId is negative; any id of 0 or more throws
        /// InvalidOperationException before anything changes.
        /// </summary>
        protected void addValue(JournalInterventionResultObject result)
        {
            if (this.GepjId >= 0)
                throw new InvalidOperationException("You cannot add values to an already existing result");
            // The first add creates the root: an empty sub-result list, ResultType set to this
            // item's SKSCode and InterventionResultId copied from the negative GepjId. Going
            // through the property also clears invalid, so later reads use the added values
            // without raising DataNeeded.
            if (this.jiro == null)
            {
                if (log.IsDebugEnabled)
                    log.Debug("New journalinterventionresult created for " + this);
                this.JournalInterventionResult = new JournalInterventionResultObject();
                this.jiro.SubResults = new List<JournalInterventionResultObject>();
                this.jiro.ResultType = this.SKSCode;
                this.jiro.InterventionResultId = this.GepjId;
            }
            // Later adds append in call order, which is the order in which getValue returns
            // matches, so it decides which one the single-value getters pick.
            this.jiro.SubResults.Add(result);
        }

        /// <summary>
        /// Wraps the value under its result code; addDouble, addInt and addDate below do the same
        /// for their types.
        /// </summary>
        public void addString(string ResultSKSCode, string value)
        {
            this.addValue(new StrSimple(ResultSKSCode, value).Result);
        }

        /// <summary>
        /// Adds the given archetype result to the existing result object
        /// </summary>
        /// <param name="archeType">archetype containing the result</param>
        public void addArchetype(ArcheTypeResult archeType)
        {
            // The archetype's own result object is appended unchanged, with whatever result type
            // it carries.
            this.addValue(archeType.Result);
        }

        public void addDouble(string ResultSKSCode, double value)
        {
            this.addValue(new DoubleSimple(ResultSKSCode, value).Result);
        }
        public void addInt(string ResultSKSCode, int value)
        {
            this.addValue(new IntegerSimple(ResultSKSCode, value).Result);
        }
        public void addDate(string ResultSKSCode, DateTime value)
        {
            this.addValue(new DateSimple(ResultSKSCode, value).Result);
        }

        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
