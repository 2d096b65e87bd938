using System;
using System.Runtime.CompilerServices;

namespace PrireRel.ObdeRa.Framework
{
    /// <summary>
    /// FunctionCompleteEventArgs contains the event args passed when a called
    /// function terminates - to the delagate that was registered as an 
    /// UIPCompleteHandlder.
    /// 
    /// it contains the return values from the called function as a FunctionArgs
    /// hashtable.
    /// It also contains an enum signifying that the UIP was terminated because it
    /// complete normally or was aborted. 
    /// 
    /// </summary>
    public class FunctionCompleteEventArgs : EventArgs
    {
        #region member variables
        private enumFunctionCompletionStatus _enmCompletionStatus; //normal or abort?
        /// <summary>
        /// Created empty in the constructor, so ReturnValues is never null unless a caller replaces
        /// it through code that bypasses the setter.
        /// </summary>
        private FunctionArguments _funcArgs;                       //the return values
        #endregion member variables

        #region Properties

        /// <summary>
        /// read-write property that contains the completion status - normal or 
        /// aborted.
        /// </summary>
        public enumFunctionCompletionStatus CompletionStatus
        {
            // Left at the enum's default value unless a caller sets it, so a completion event
            // built without an explicit status carries that default.
            get { return _enmCompletionStatus; }
            set { _enmCompletionStatus = value; }
        }
        #endregion Properties

        #region Constructors
        /// <summary>
        /// instantiates all member variables.
        /// </summary>
        public FunctionCompleteEventArgs()
        {
            _funcArgs = new FunctionArguments();
        }
        #endregion Constructors

        #region Public methods

        /// <summary>
        /// read-write property so that FunctionArgs hashtable
        /// containg the return values.
        /// </summary>
        public FunctionArguments ReturnValues
        {
            get { return _funcArgs; }
            set 
            {
                // Null clears the existing return values in place instead of nulling the field, so
                // listeners can always read ReturnValues.
                if (value == null) _funcArgs.Clear();
                else _funcArgs = value;
            }
        }
        #endregion public methods
    }
}
