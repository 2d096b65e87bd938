/*
 * Event arguments that report how a function ended. They carry a completion status, the values the
 * function returns and optionally the ID of a successor function to launch next.
 */
using System;

namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// Description for EventAgrs containing information about a 
    /// functions completion status. 
    /// </summary>
    public class FunctionCompleteEventArgs : EventArgs
    {
        #region MemberVars
        private enumFunctionCompletionStatus _enmCompletionStatus;
        private FunctionArguments _funcArgs;
        private FunctionArguments _startFuncArgs;
        private bool _boolLaunchSuccessor;
        private string _strSuccessorID;
        #endregion

        public FunctionCompleteEventArgs(enumFunctionCompletionStatus status)
            : this(status, "", null)
        { }

        public FunctionCompleteEventArgs(enumFunctionCompletionStatus status, FunctionArguments args)
            : this(status, "", args)
        { }

        public FunctionCompleteEventArgs(enumFunctionCompletionStatus status, string successor)
            : this(status, successor, null)
        { }

        /// <summary>
        /// Passing "" as the successor leaves LaunchSuccessor false and SuccessorId unset, which is
        /// what the shorter overloads rely on.
        /// </summary>
        public FunctionCompleteEventArgs(enumFunctionCompletionStatus status, string successor, FunctionArguments args)
            : this()
        {
            this.CompletionStatus = status;
            if (successor != "")
            {
                this.SuccessorId = successor;
                this.LaunchSuccessor = true;
            }
            // A null args value is ignored by the setter, so the empty collection from the
            // parameterless constructor is kept.
            this.ReturnValues = args;
        }

        /// <summary>
        /// ReturnValues starts as an empty collection and can never become null, because both
        /// setters skip null.
        /// </summary>
        public FunctionCompleteEventArgs()
            : base()
        {
            _funcArgs = new FunctionArguments();
        }

        #region Properties
        public enumFunctionCompletionStatus CompletionStatus
        {
            get { return _enmCompletionStatus; }
            set { _enmCompletionStatus = value; }
        }

        public bool LaunchSuccessor
        {
            get { return _boolLaunchSuccessor; }
            set { _boolLaunchSuccessor = value; }
        }

        public string SuccessorId
        {
            get { return _strSuccessorID; }
            set { _strSuccessorID = value; }
        }

        public FunctionArguments ReturnValues
        {
            get { return _funcArgs; }
            set
            {
                if (value != null) _funcArgs = value;
            }
        }

        /// <summary>
        /// This starts as null. Once a value is set, it cannot be cleared again because the setter
        /// ignores null.
        /// </summary>
        public FunctionArguments StartFunctionArguments
        {
            get { return _startFuncArgs; }
            set
            {
                if (value != null) _startFuncArgs = value;
            }
        }
        #endregion
    }
}
