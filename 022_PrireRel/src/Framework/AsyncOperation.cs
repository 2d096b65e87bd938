namespace PrireRel.Framework
{
    using System;
    using System.ComponentModel;
    using System.Threading;

    /// <summary>
    /// Base of an operation run on a worker thread for a form (the ISynchronizeInvoke given to
    /// the constructor). Start runs DoWork on the thread pool; Cancel only asks for a stop, which
    /// DoWork notices through CancelRequested and confirms with AcknowledgeCancel. The subclass
    /// reports its outcome in success.
    /// </summary>
    public abstract class AsyncOperation
    {
        private readonly ISynchronizeInvoke _target;
        private readonly object _lock = new object();
        private bool _cancelRequested;
        private bool _cancelAcknowledged;

        protected bool success;

        protected AsyncOperation(ISynchronizeInvoke target)
        {
            _target = target;
        }

        protected bool CancelRequested
        {
            get { lock (_lock) { return _cancelRequested; } }
        }

        public void Start()
        {
            lock (_lock)
            {
                _cancelRequested = false;
                _cancelAcknowledged = false;
            }
            ThreadPool.QueueUserWorkItem(delegate { DoWork(); });
        }

        public void Cancel()
        {
            lock (_lock)
            {
                _cancelRequested = true;
            }
        }

        protected abstract void DoWork();

        protected void AcknowledgeCancel()
        {
            lock (_lock)
            {
                _cancelAcknowledged = true;
            }
        }
    }
}
