using System;

namespace PrireRel.CybeTor.Framework
{
	/// <summary>
	/// Carries objects pushed from one UIP to another, together with a push type that the recipient
	/// interprets.
	/// </summary>
	public class ObjectPushEventArgs : EventArgs
	{
		// Contains list of objects used in the push request.
		private FunctionArguments _funcArgs;
		// Determines how the recipient should intend the push request
		private int _intPushType;

		public ObjectPushEventArgs() : base()
		{
			_funcArgs = new FunctionArguments();
		}

		/// <summary>
		/// The constructor passes the given arguments through as they are, so a null here leaves
		/// PushedObjects null, unlike the default constructor.
		/// </summary>
		public ObjectPushEventArgs(int pushType, FunctionArguments arguments) : this()
		{
			_funcArgs = arguments;
			_intPushType = pushType;
		}

		#region Get/Set Methods

		public FunctionArguments PushedObjects
		{
			get {return _funcArgs;}
			// A null assignment clears the existing set instead of storing null. If the field is
			// already null, this throws.
			set
			{
				if(value == null)
					_funcArgs.Clear();
				else
					_funcArgs = value;
			}
		}

		public int PushType
		{
			get {return _intPushType;}
			set {_intPushType = value;}
		}

		#endregion
	}
}
