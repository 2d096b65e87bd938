using System;
using System.Collections;



namespace PrireRel.ObdeRa.Framework
{

    /// <summary>
    /// holds the delegate types used between the shell and the ui processes.
    /// </summary>
    public class Delegates
    {
        /// <summary>
        /// Receives the completion event args, so the launcher gets both the completion status and
        /// the return values.
        /// </summary>
        public delegate void UIPCallBackDelegate(FunctionCompleteEventArgs returnValues);

        /// <summary>
        /// Internal, so only the shell side of this assembly can attach completion handlers.
        /// </summary>
        internal delegate bool UIPCompleteEventHandlerDelegate(IUIProcess sender, FunctionCompleteEventArgs args);

        public delegate void UIPHasChanges(IUIProcess sender, bool hasChanges);

        /// <summary>
        /// Returns the started IUIProcess so the launcher can hold on to the child it created.
        /// </summary>
        internal delegate IUIProcess UIPLaunchEventHandlerDelegate(IUIProcess sender, LaunchFunctionEventAgrs args);

        public delegate void UIPObjectPushEventHandlerDelegate(IUIProcess sender, ObjectPushEventArgs objects);
    }


    /// <summary>
    /// use this type to hold the arguments for the function
    /// that you will hand to the shell manager so that you 
    /// can access by key instead of ordinal position.
    /// 
    /// arg must be of type object - you must know the name of the
    /// key that the funciton expects and the object type that its
    /// expecting. the function called will read the argument
    /// using the functionargs[key] index operator.
    /// </summary>
    public class FunctionArguments : DictionaryBase
    {
        /* Constructor */
        public FunctionArguments() {}
        /* Item Property */
        public object this[string key]
        {
            // Reading a missing key returns null rather than throwing, because DictionaryBase
            // wraps a Hashtable.
            get  { return Dictionary[key];}
            set  { Dictionary[key] = value; }
        }
        /* Methods */
        public void Add(string key, object val)
        {
            // Add throws on a duplicate key; use the indexer to overwrite an existing entry.
            Dictionary.Add(key, val);
        }
        public void Remove(string key)
        {
            Dictionary.Remove(key);
        }
        public void Clear()
        {
            Dictionary.Clear();
        }
        public bool Contains(string key)
        {
            return Dictionary.Contains(key);
        }


        /* Properties */
        public System.Collections.ICollection Keys
        {
            get { return Dictionary.Keys; }
        }
        public int Count
        {
            get { return Dictionary.Count; }
        }
    }


    /// <summary>
    /// Links one task id to its set of push subscriptions; a null list is replaced by an empty one,
    /// so Subscriptions starts out non-null.
    /// </summary>
    public class ObjectPushSubscriber
    {
        Guid                            _guidSubscriberTaskID;
        ObjectPushSubscriptionList      _objSubscriptions;


        public ObjectPushSubscriber(Guid subscriberTaskId, ObjectPushSubscriptionList subscriptionList)
        {
            _guidSubscriberTaskID = subscriberTaskId;
            _objSubscriptions = subscriptionList;
            if (_objSubscriptions == null) _objSubscriptions = new ObjectPushSubscriptionList();
        }

        public ObjectPushSubscriber(Guid subscriberTaskId) : this(subscriberTaskId, null) { }

        /// <summary>
        /// read-write property that makes the task id handle available -
        /// allows you to assign the task id after creation. 
        /// </summary>
        public Guid SubscriberTaskId { get { return _guidSubscriberTaskID; } set { _guidSubscriberTaskID = value; } }
        /// <summary>
        /// The setter accepts null, which would make PropagateObjectPushEvent throw for this
        /// subscriber.
        /// </summary>
        public ObjectPushSubscriptionList Subscriptions { get { return _objSubscriptions; } set { _objSubscriptions = value; } }
    }


    /// <summary>
    /// Hashtable keyed by subscriber task id, so a task can have at most one subscriber entry.
    /// </summary>
    public class ObjectPushSubscriberList : System.Collections.Hashtable
    {
        public ObjectPushSubscriberList()
        {
        }

        /// <summary>
        /// adds an ObjectPushSubscriber for a particular UIP to the list.
        /// </summary>
        /// <param name="subscriber"></param>
        public void Add(ObjectPushSubscriber subscriber)
        {
            // Keyed on the task id at the moment of adding; changing SubscriberTaskId later does
            // not move the entry, and adding a second subscriber with the same id throws.
            base.Add(subscriber.SubscriberTaskId, subscriber);
        }


        public bool ContainsKey(Guid taskId)
        {
            return base.ContainsKey(taskId);
        }


        public void Remove(Guid taskId)
        {
            base.Remove(taskId);
        }


        #region defeating hashtable inheritances

        /// <summary>
        /// These private overloads only hide the object-typed members from callers of this class;
        /// the base Hashtable methods are still reachable through a Hashtable reference.
        /// </summary>
        private void Add(object key, object value)      { base.Add(key, value); }
        private bool ContainsKey(object key)            { return base.ContainsKey(key); }
        private bool ContainsValue(object value)        { return base.ContainsValue(value); }
        private void Remove(object key)                 { base.Remove(key); }

        #endregion defeating hashtable inheritances


        #region Properties
        /// <summary>
        /// recall that the fundmental type for a hashtable is a key/vale pair
        /// for each entry - key is an object - which we will force to have type
        /// Guid (TaskId) - value is an object - which we will force to have
        /// type ObjectPushSubscriber.
        /// </summary>
        public ObjectPushSubscriber this[object key]
        {
            get { return (ObjectPushSubscriber)base[key]; }
            set { base[key] = value; }
        }
        #endregion
        #region Public methods

        /// <summary>
        /// propagates the chained object pushes - calls all subscribers (UIP's) 
        /// to update their own UIP's from the contained function args.
        /// </summary>
        /// <param name="uip"></param>
        /// <param name="args"></param>
        public void PropagateObjectPushEvent(IUIProcess uip, ObjectPushEventArgs args)
        {
            // Every subscriber is called, the sender included if it subscribed, in Hashtable
            // order, which is not defined. A delegate that adds or removes subscribers during this
            // loop makes the enumeration throw.
            foreach(ObjectPushSubscriber o in this.Values) {
                // A subscriber that has neither an entry for this exact push type nor a -1 entry
                // is skipped; a missing or null entry for the push type falls back to -1.
                if (o.Subscriptions.Contains(args.PushType) || o.Subscriptions.Contains(-1)) {
                    ObjectPushSubscription t = o.Subscriptions[args.PushType];
                    if (t != null) {
                        t.SubscriptionDelegate.Invoke(uip, args);
                    }
                    else {
                        // Fallback subscription stored under push type -1.
                        t = o.Subscriptions[-1];
                        if (t != null) t.SubscriptionDelegate.Invoke(uip, args);
                    }
                }
            }
            return;
        }
        #endregion
    }


    public class ObjectPushSubscription
    {
        int _intPushType;
        Delegates.UIPObjectPushEventHandlerDelegate _dlgDelegate;

        public ObjectPushSubscription(int pushType, Delegates.UIPObjectPushEventHandlerDelegate dlg)
        {
            _intPushType = pushType;
            _dlgDelegate = dlg;
        }

        public int PushType
        {
            get { return _intPushType; }
            set { _intPushType = value; }
        }

        public Delegates.UIPObjectPushEventHandlerDelegate SubscriptionDelegate
        {
            get { return _dlgDelegate; }
            set { _dlgDelegate = value; }
        }
    }

    /// <summary>
    /// 
    /// One of two things is going on - 
    /// 
    /// either the subscription list contains an ObjectPushSubscription for
    /// the push type, or it does not - assume two states by calling the bool
    /// contains(int pushType)
    /// 
    /// 
    /// If the subscription list DOES subscribe to this push type, it wants recieve
    /// that type - in which case you pass the push type and a delegate to a callback
    /// function that handles your objectpushevent args. and the shellmanager
    /// wherever it finds this callback entry in subscription will call the
    /// delegate with the objectpushevent args.
    /// </summary>
    public class ObjectPushSubscriptionList : System.Collections.Hashtable
    {
        #region Constructors
        public ObjectPushSubscriptionList()
        {
        }
        #endregion Constructors


        #region public methods

        /// <summary>
        /// creates a new ObjectPushSubscription in the list of subscriptions.
        /// </summary>
        /// <param name="subscription"></param>
        public void Add(ObjectPushSubscription subscription)
        {
            // Replaces any earlier subscription for the same push type, so each type keeps only
            // the last delegate added.
            if (this.ContainsKey(subscription.PushType)) base.Remove(subscription.PushType);
            base.Add(subscription.PushType, subscription);
        }

        /// <summary>
        /// checks to see if a certain pushtype has an ojectpushsubscription
        /// </summary>
        /// <param name="pushType"></param>
        /// <returns></returns>
        public bool Contains(int pushType) { return base.ContainsKey(pushType); }
        #endregion public methods

        #region defeating hashtable inheritances
        /// <summary>
        /// Hidden so entries can only be added through Add(ObjectPushSubscription), which keeps the
        /// key equal to the subscription's PushType.
        /// </summary>
        private void Add(object key, object value) { base.Add(key, value); }
        /// <summary>
        /// clears all subsctiptions.
        /// </summary>
        public override void Clear() { base.Clear(); }

        /// <summary>
        /// see bool Contains(int pushType) for documentation of this method.
        /// </summary>
        /// <param name="key"></param>
        /// <returns></returns>
        private bool Contains(object key) { return base.Contains(key); }
        
        /// <summary>
        /// see bool Contains(int pushType) for documentation of this method.
        /// </summary>
        /// <param name="key"></param>
        /// <returns></returns>
        private bool ContainsKey(object key) { return base.ContainsKey(key); }
        private bool ContainsValue(object value) { return base.ContainsValue(value); }

        /// <summary>
        /// removes an ObjectPush subscription from the list.
        /// that is attaches no delegate to a particular object
        /// push type.
        /// </summary>
        /// <param name="pushType"></param>
        public void RemoveSubscription(int pushType)
        {
            // Checking first makes removing a missing push type do nothing.
            if ( base.ContainsKey(pushType) ) base.Remove(pushType);
        }
        #endregion defeating hashtable inheritances

        #region Properties

        /// <summary>
        /// allow direct access to any of the subscriptions for a particular
        /// push type.
        /// </summary>
        public ObjectPushSubscription this[int pushType] { get { return (ObjectPushSubscription)base[pushType]; } }

        #endregion
    }
}
