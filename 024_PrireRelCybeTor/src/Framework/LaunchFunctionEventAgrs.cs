/*
 * Carries a request to launch a function by ID. It holds the arguments handed to that function,
 * whether a result should come back and through which delegate, the expected wrapping context, an
 * optional view port and the Guid of the launched instance. BaseUIP.OnFunctionLaunchRequest passes
 * it to FunctionLaunchRequest subscribers, or in the test environment records it in the event
 * queue.
 */
using System;
using System.Windows.Forms;
namespace PrireRel.CybeTor.Framework
{
	public class LaunchFunctionEventAgrs : EventArgs
	{
		// Call back required desides whether a result is to be returned to
		// the called delegate or not. Specify true if you need any result
		// from the called function.
		private bool _boolCallBackRequired;
		private string _strFuncID;
		private bool _boolIsForTesting;
		private FunctionArguments _funcArgs;
		private Delegates.UIPCallBackDelegate _delCallBack;
		private ScrollableControl _scntViewPort;
		private enumUIPContext _enumExpectedContext;
		private Guid _guid;

		/// <summary>
		/// Every shorter constructor chains down to the five-argument one, so defaults are set in
		/// one place: no callback unless given, and ExpectedContext None.
		/// </summary>
		public LaunchFunctionEventAgrs() : this(null, false, null, null) {}
		
		public LaunchFunctionEventAgrs(string FuncID, FunctionArguments FuncArgs) : this(FuncID, false, null, FuncArgs) {}

		public LaunchFunctionEventAgrs(string FuncID, bool CallbackRequired, Delegates.UIPCallBackDelegate CallBackDelegate) : this(FuncID, CallbackRequired, CallBackDelegate, null) {}

		public LaunchFunctionEventAgrs(string FuncID, bool CallbackRequired, Delegates.UIPCallBackDelegate CallBackDelegate, FunctionArguments FuncArgs) : this(FuncID, CallbackRequired, CallBackDelegate, FuncArgs, enumUIPContext.None) {}

		public LaunchFunctionEventAgrs(string FuncID, bool CallbackRequired, Delegates.UIPCallBackDelegate CallBackDelegate, FunctionArguments FuncArgs, enumUIPContext ExpectedContext)
		{
			_strFuncID = FuncID;
			_boolCallBackRequired = CallbackRequired;
			_delCallBack = CallBackDelegate;
			// A null argument set is replaced with an empty FunctionArguments, so FuncArgs is
			// never null after construction.
			if(FuncArgs == null)
				_funcArgs = new FunctionArguments();
			else
				_funcArgs  = FuncArgs;
			// Stays Empty until setGuid is called, because LaunchedGuid has no setter.
			_guid = Guid.Empty;
			this.ExpectedContext = ExpectedContext;
		}

		#region Get/Set Methods

		public string FunctionID
		{
			get {return _strFuncID;}
			set {_strFuncID = value;}
		}

		public ScrollableControl ViewPort
		{
			get { return _scntViewPort;}
			set { _scntViewPort = value;}
		}

		public FunctionArguments FuncArgs
		{
			get {return _funcArgs;}
			set
			{
				// Assigning null empties the current collection instead of dropping it, so
				// FuncArgs stays non-null. If that collection came from a caller, the caller's
				// instance is cleared too.
				if(value == null)
					_funcArgs.Clear();
				else
					_funcArgs = value;
			}
		}

		public bool IsForTesting
		{
			get {return _boolIsForTesting;}
			set {_boolIsForTesting = value;}
		}

		public bool IsCallBackRequired
		{
			get {return _boolCallBackRequired;}
			set {_boolCallBackRequired = value;}
		}

		public Delegates.UIPCallBackDelegate CallBackDelegate
		{
			get {return _delCallBack;}
			set {_delCallBack = value;}
		}

		public enumUIPContext ExpectedContext
		{
			get {return _enumExpectedContext;}
			set {_enumExpectedContext = value;}
		}

		public Guid LaunchedGuid
		{
			get{return _guid;}
		}

		#endregion


		#region Internal Methods

		public void setGuid(Guid guid)
		{
			_guid = guid;
		}

		#endregion
	}
}
