using System;
using System.Windows.Forms;


namespace PrireRel.ObdeRa.Framework
{
    /// <summary>
    /// LaunchFunctionEventAgrs contains the function ID of the function to be 
    /// launched - optionally arguments to it - and the optional callback 
    /// delegate to handle the return of funciton and pass back control to the
    /// starter. 
    /// </summary>
    public class LaunchFunctionEventAgrs : EventArgs
    {
        #region member variables
        /// <summary>
        /// FunctionID, title, ViewPort and CallBackDelegate are public read-write; only _guidTaskID
        /// is internal, so code outside this assembly can read TaskID but never set it.
        /// </summary>
        string                   _strFuncID;      //function to load
        string                   _title;
        internal Guid            _guidTaskID;
        FunctionArguments        _funcArgs;       //args to pass function

        Delegates.UIPCallBackDelegate _delCallBack;

        System.Windows.Forms.ScrollableControl _scntViewPort; //if IUIProcess is launched 
                                                              //not as a modal dialog - this is 
                                                              //the window to attach it to.
        #endregion member variables

        #region Constructors
        public LaunchFunctionEventAgrs() : this(null, null, null) { }
        /// <summary>
        /// Every shorter constructor chains to the three-argument one, so FuncArgs is never null
        /// after construction.
        /// </summary>
        public LaunchFunctionEventAgrs(string FuncID) : this(FuncID, null, null) { }

        public LaunchFunctionEventAgrs(string FuncID, 
                                       Delegates.UIPCallBackDelegate CallBackDelegate
                             ) : this(FuncID, CallBackDelegate, null) { }

        public LaunchFunctionEventAgrs(string FuncID, FunctionArguments FuncArgs
                             ) : this(FuncID, null, FuncArgs) { }
    
        public LaunchFunctionEventAgrs(string FuncID, 
                                       Delegates.UIPCallBackDelegate CallBackDelegate,
                                       FunctionArguments FuncArgs
                             ) {
            _strFuncID = FuncID;
            _delCallBack = CallBackDelegate;

            // A null argument list is replaced by an empty FunctionArguments, so the launched
            // function can index or count it without a null check.
            if ( FuncArgs == null ) _funcArgs = new FunctionArguments();
            else _funcArgs = FuncArgs;
        }
        #endregion Constructors

        #region Properties
        /// <summary>
        /// FunctionID can be changed after construction, so the id read at launch time is whatever
        /// was last assigned.
        /// </summary>
        public string FunctionID { get { return _strFuncID; } set { _strFuncID = value; } }

        /// <summary>
        /// TaskID - is read-only - only way to set this is 
        /// in the ShellManager LaunchFunction methods.
        /// </summary>
        public Guid TaskID { get { return _guidTaskID; } }

        /// <summary>
        /// This is the view port that the launcher requests of the child.
        /// </summary>
        public ScrollableControl ViewPort { get { return _scntViewPort; } set { _scntViewPort = value; } }

        /// <summary>
        /// This is the window title that that the launcher requests of the child.
        /// </summary>
        public string title { get { return _title; } set { _title = value; } }

        /// <summary>
        /// hash table of arguments to pass to the function.
        /// value is object.
        /// </summary>
        public FunctionArguments FuncArgs
        {
            get { return _funcArgs; }
            set
            {
                // Assigning null empties the current dictionary in place instead of storing null;
                // any caller still holding the old FunctionArguments instance sees it cleared.
                if ( value == null ) _funcArgs.Clear();
                else _funcArgs = value;
            }
        }

        /// <summary>
        /// read-only property that signals wether a call-back
        /// is required by the launcher or not.
        /// </summary>
        public bool IsCallBackRequired { get { if (_delCallBack == null) return false; else return true; } }

        /// <summary>
        /// Delegate to handle the call-back if required.
        /// </summary>
        public Delegates.UIPCallBackDelegate CallBackDelegate { get { return _delCallBack; } set { _delCallBack = value; } }
        #endregion Properties
    }
}
