using System;


namespace PrireRel.ObdeRa.Framework
{
    /// <summary>
    /// when a ui process (a dialog for instance) needs to make some
    /// objects available to other ui processes, it pushes them to the
    /// shell manager - with a push type.
    /// 
    /// subscribers that have registered a subscription for that push type
    /// get the pushed objects handed to their subscription delegate.
    /// </summary>
    public class ObjectPushEventArgs : EventArgs
    {
        #region member variables
        private FunctionArguments _funcArgs;
        /// <summary>
        /// Subscribers match on this int; -1 has a fallback role in
        /// ObjectPushSubscriberList.PropagateObjectPushEvent.
        /// </summary>
        private int _intPushType;
        #endregion member variables

        #region Constructors
        public ObjectPushEventArgs()
        {
            _funcArgs = new FunctionArguments();
        }

        public ObjectPushEventArgs(int pushType, FunctionArguments arguments)
            : this()
        {
            // This overload stores the given arguments as is; a null here leaves PushedObjects
            // null, unlike the setter, which clears instead.
            _funcArgs = arguments;
            _intPushType = pushType;
        }
        #endregion constructors

        #region Public methods

        /// <summary>
        /// read-write property so that FunctionArgs hashtable
        /// containg the return values.
        /// </summary>
        public FunctionArguments PushedObjects
        {
            get { return _funcArgs; }
            set
            {
                // Null empties the current dictionary in place, so the field keeps the same object
                // unless a non-null value is assigned.
                if (value == null) _funcArgs.Clear();
                else _funcArgs = value;
            }
        }

        /// <summary>
        /// type of push that signifies to recievers how the
        /// objects should be interperted.
        /// </summary>
        public int PushType
        {
            get { return _intPushType; }
            set { _intPushType = value; }
        }
        #endregion public methods
    }
}
