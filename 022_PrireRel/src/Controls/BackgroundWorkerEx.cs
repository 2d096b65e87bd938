using System;
using System.ComponentModel;
using System.Threading;

namespace PrireRel.Controls
{
    /// <summary>
    /// Follows the BackgroundWorker event model, but also records the thread running DoWork so
    /// StopImmediately can abort it. Handlers live in the Component's Events list under the static
    /// keys below.
    /// </summary>
    public class BackgroundWorkerEx : System.ComponentModel.Component
    {
        private object tempLock = new object();

        private Thread mThread;

        private AsyncOperation asyncOperation;
        private bool canCancelWorker;
        private bool cancellationPending;
        private static readonly object doWorkKey;
        private bool isRunning;
        private readonly SendOrPostCallback operationCompleted;
        private static readonly object progressChangedKey;
        private readonly System.Threading.SendOrPostCallback progressReporter;
        private static readonly object runWorkerCompletedKey;

        private readonly WorkerThreadStartDelegate threadStart;

        private bool workerReportsProgress;

        /// <summary>
        /// Initializes a new instance of the BackgroundWorker class.
        /// </summary>
        public BackgroundWorkerEx()
        {
            threadStart = new WorkerThreadStartDelegate(WorkerThreadStart);
            operationCompleted = new SendOrPostCallback(AsyncOperationCompleted);
            progressReporter = new System.Threading.SendOrPostCallback(ProgressReporter);
        }


        /// <summary>
        /// One key object per event type is shared by all instances. Each instance keeps its own
        /// Events list, so the handlers stay separate.
        /// </summary>
        static BackgroundWorkerEx()
        {
            doWorkKey = new object();
            runWorkerCompletedKey = new object();
            progressChangedKey = new object();
        }

        /// <summary>
        /// Occurs when RunWorkerAsync is called.
        /// </summary>
        public event DoWorkEventHandler DoWork
        {
            add
            {
                Events.AddHandler(doWorkKey, value);
            }
            remove
            {
                Events.RemoveHandler(doWorkKey, value);
            }
        }

        /// <summary>
        /// Occurs when ReportProgress is called.
        /// </summary>
        public event ProgressChangedEventHandler ProgressChanged
        {
            add
            {
                Events.AddHandler(progressChangedKey, value);
            }
            remove
            {
                Events.RemoveHandler(progressChangedKey, value);
            }
        }

        /// <summary>
        /// Occurs when the background operation has completed, has been canceled,
        /// or has raised an exception.
        /// </summary>
        public event RunWorkerCompletedEventHandler RunWorkerCompleted
        {
            add
            {
                Events.AddHandler(runWorkerCompletedKey, value);
            }
            remove
            {
                Events.RemoveHandler(runWorkerCompletedKey, value);
            }
        }

        /// <summary>
        /// Runs through the AsyncOperation, on the context captured by RunWorkerAsync when it was
        /// posted. isRunning is cleared before the event is raised, so a RunWorkerCompleted handler
        /// can start a new run.
        /// </summary>
        private void AsyncOperationCompleted(object arg)
        {
            isRunning = false;
            cancellationPending = false;
            OnRunWorkerCompleted((RunWorkerCompletedEventArgs)arg);
        }

        /// <summary>
        /// Requests cancellation of a pending background operation.
        /// </summary>  
        public void CancelAsync()
        {
            if (!WorkerSupportsCancellation)
            {
                throw new System.InvalidOperationException("BackgroundWorker_WorkerDoesntSupportCancellation");
            }
            // This only sets a flag. The DoWork handler has to poll CancellationPending and set
            // e.Cancel itself for the run to end as cancelled.
            cancellationPending = true;
        }

        /// <summary>
        /// Raises the DoWork event.
        /// </summary>
        /// <param name="e">A DoWorkEventArgs that contains event data.s</param>
        protected virtual void OnDoWork(DoWorkEventArgs e)
        {
            // The thread running the handler is captured so StopImmediately has a thread to abort.
            mThread = Thread.CurrentThread;
            DoWorkEventHandler handler = (DoWorkEventHandler)Events[doWorkKey];
            if (handler != null)
            {
                try
                {
                    handler(this, e);
                }
                catch (ThreadAbortException)
                {
                    // ResetAbort stops the abort from being raised again at the end of the catch
                    // block. OnDoWork then returns normally, and the abort never reaches
                    // WorkerThreadStart as an error.
                    System.Threading.Thread.ResetAbort();
                    e.Cancel = true;
                    // Someone aborted the background thread - that's not an error
                    // so don't pass ThreadAbortException back as e.Result.
                }
            }
        }

        /// <summary>
        /// Raises the ProgressChanged event.
        /// </summary>
        /// <param name="e">A ProgressChangedEventArgs that contains event data.</param>
        protected virtual void OnProgressChanged(ProgressChangedEventArgs e)
        {
            ProgressChangedEventHandler handler = (ProgressChangedEventHandler)Events[progressChangedKey];
            if (handler != null)
            {
                handler(this, e);
            }
        }

        /// <summary>
        /// Raises the RunWorkerCompleted event.
        /// </summary>
        /// <param name="e">A RunWorkerCompletedEventArgs that contains event data.</param>
        protected virtual void OnRunWorkerCompleted(RunWorkerCompletedEventArgs e)
        {
            RunWorkerCompletedEventHandler handler = (RunWorkerCompletedEventHandler)Events[runWorkerCompletedKey];
            if (handler != null)
            {
                handler(this, e);
            }
        }

        // pass through to the real ProgressChanged event - make sure it happens on the right thread
        private void ProgressReporter(object arg)
        {
            OnProgressChanged((ProgressChangedEventArgs)arg);
        }

        /// <summary>
        /// Raises the ProgressChanged event.
        /// </summary>
        /// <param name="percentProgress">The percentage, from 0 to 100, of the background operation that is complete.</param>
        public void ReportProgress(int percentProgress)
        {
            ReportProgress(percentProgress, null);
        }

        /// <summary>
        /// Raises the ProgressChanged event.
        /// </summary>
        /// <param name="percentProgress">The percentage, from 0 to 100, of the background operation that is complete.</param>
        /// <param name="userState">The state object passed to BackgroundWorker.</param>
        public void ReportProgress(int percentProgress, object userState)
        {
            if (!WorkerReportsProgress)
            {
                throw new System.InvalidOperationException("BackgroundWorker_WorkerDoesntReportProgress");
            }
            ProgressChangedEventArgs e = new ProgressChangedEventArgs(percentProgress, userState);
            object operationStateObject = new object();
            if (asyncOperation != null)
            {
                // Post delivers the progress event to the context captured in RunWorkerAsync,
                // which is the UI thread when the run was started from it. With no operation, the
                // handler runs on the calling thread.
                asyncOperation.Post(progressReporter, e);
            }
            else
            {
                progressReporter(e);
            }
        }

        /// <summary>
        /// Starts running a background operation.
        /// </summary>
        public void RunWorkerAsync()
        {
            RunWorkerAsync(null);
        }

        /// <summary>
        /// This method stops the execution of background thread immediately. This 
        /// method should be call from inside the background worker only.
        /// 
        /// Don't switch execution to OnRunWorkerCompleted in case of Application exit,
        /// otherwise it would hang!
        /// </summary>
        public void StopImmediately()
        {
            // Nothing happens unless a run is active and its thread has been captured. Completion
            // is raised from here with Cancelled = true and no result, because the aborted thread
            // cannot supply one.
            if (IsBusy && mThread != null)
            {
                mThread.Abort();
                // Run the OnRunWorkerCompleted on main thread
                RunWorkerCompletedEventArgs args = new RunWorkerCompletedEventArgs(
                    null, // getting result is not possible as thread is aborted.
                    null,
                    true);
                if (asyncOperation != null)
                {
                    // PostOperationCompleted ends the AsyncOperation. AsyncOperationCompleted then
                    // clears isRunning and CancellationPending before raising RunWorkerCompleted.
                    asyncOperation.PostOperationCompleted(operationCompleted, args);
                }
                else
                {
                    operationCompleted(args);
                }
            }
        }

        /// <summary>
        /// Starts running a background operation.
        /// </summary>
        public void RunWorkerAsync(object argument)
        {
            // isRunning is cleared only in AsyncOperationCompleted. A second start is refused
            // until the completion callback has run.
            if (isRunning)
            {
                throw new System.InvalidOperationException("BackgroundWorker_WorkerAlreadyRunning");
            }
            isRunning = true;
            cancellationPending = false;
            // CreateOperation captures the current SynchronizationContext. Starting from the UI
            // thread therefore brings progress and completion events back to that thread.
            asyncOperation = AsyncOperationManager.CreateOperation(null);
            // The delegate's BeginInvoke runs WorkerThreadStart on a thread-pool thread.
            // WorkerThreadStart catches every exception from DoWork and passes it on as the Error
            // of the completion args.
            threadStart.BeginInvoke(argument, null, null);
        }

        /// <summary>
        /// Turns the outcome of DoWork into completion args: e.Cancel gives Cancelled with no
        /// Result, an exception gives Error, and otherwise args.Result becomes the Result.
        /// </summary>
        private void WorkerThreadStart(object userState)
        {
            object lastRunState = null;
            Exception caughtExceptionResult = null;
            bool died = false;

                try
                {
                    DoWorkEventArgs args = new DoWorkEventArgs(userState);
                    OnDoWork(args);
                    if (args.Cancel)
                    {
                        // A cancelled run reports no Result. Reading Result on
                        // RunWorkerCompletedEventArgs throws when Cancelled is true.
                        died = true;
                    }
                    else
                    {
                        lastRunState = args.Result;
                    }
                }
                catch (Exception exception)
                {
                    caughtExceptionResult = exception;
                }

                RunWorkerCompletedEventArgs completedArgs = new RunWorkerCompletedEventArgs(lastRunState, caughtExceptionResult, died);
                // If StopImmediately has already completed the operation and isRunning is cleared,
                // no second completion is posted.
                if (isRunning)
                {
                    // Here we want to wait until this completes, we need to make sure that the
                    // person can't call RunWorkerAsync again until this WorkerThread finishes doing its final work.
                    //
                    // For more information, see the following Knowledge Base Article:http://support.microsoft.com/default.aspx/kb/314387
                    //
                    // We have a satellite case,
                    // Say the operation is completed and we called PostOperationComplete(),
                    // before the operation actually completes (as this line may be executed before that the supplied delegate
                    // and event handlers subscribed to "completed" event fully finish its execution), main thread may call
                    // RunWorkerAsync() and restart this.
                    //

                    asyncOperation.PostOperationCompleted(operationCompleted, completedArgs);
                }
        }

        /// <summary>
        /// Gets a value indicating whether or not the background operation has been canceled.
        /// </summary>
        /// <value>
        /// A value indicating wheter the background has been canceled.
        /// </value>
        /// <remarks>
        /// <p>
        /// Long running operations, such as opening large files, should poll the <see cref="CancellationPending"/> property and enabling the user to cancel the operation if it is <see langword="true"/>.
        /// </p>
        /// </remarks>
        public bool CancellationPending
        {
            get { return cancellationPending; }
        }

        /// <summary>
        /// Gets a value indicating whether or not the application is running an asynchronous operation.
        /// </summary>
        /// <value>
        /// <see langword="true"/> if the application is running an asynchronous operation; otherwise, <see langword="false"/>. The default is <see langword="false"/>.
        /// </value>
        /// <remarks>
        /// <p>The <see cref="IsBusy"/> property enables controls such as <see cref="Button">Buttons</see> to poll to determine whether or not the <see cref="BackgroundWorker"/> is running an asynchronous operation. </p>        
        /// </remarks>
        public bool IsBusy
        {
            get { return isRunning; }
        }

        /// <overload>
        /// Gets or sets a value indicating whether the <see cref="BackgroundWorker"/> can report progress updates.
        /// </overload>
        /// <summary>
        /// Gets or sets a value indicating whether the <see cref="BackgroundWorker"/> can report progress updates.
        /// </summary>
        /// <value>
        /// <see langword="true"/> if the <see cref="BackgroundWorker"/> object can report progress updates; otherwise, <see langword="false"/>. The default value is <see langword="false"/>.
        /// </value>
        public bool WorkerReportsProgress
        {
            get { return workerReportsProgress; }
            set { workerReportsProgress = value; }
        }

        /// <overload>
        /// Gets or sets a value indicating whether the <see cref="BackgroundWorker"/> is capable of sending notification of changes to its progress.
        /// </overload>
        /// <summary>
        /// Gets or sets a value indicating whether the <see cref="BackgroundWorker"/> is capable of sending notifications when a worker thread has terminated.
        /// </summary>
        /// <value><see langword="true"/> if the <see cref="BackgroundWorker"/> is capable of sending notification when the background operation has terminated; otherwise, <see langword="false"/>. The default is <see langword="false"/>.</value>
        /// <remarks>
        /// <p><see cref="WorkerSupportsCancellation" /> enables windows controls such as <see cref="Button" /> to poll to determine whether or not
        /// the <see cref="BackgroundWorker" /> supports cancellation. Windows controls that wrap <see cref="BackgroundWorker" />
        /// will disable features if the <see cref="BackgroundWorker" /> does not support them. </p>
        /// <p>
        /// If the <see cref="WorkerSupportsCancellation" /> property value is
        /// <see langword="false" />, calling <see cref="CancelAsync" /> throws an
        /// <see cref="System.InvalidOperationException" />.
        /// </p>
        /// </remarks>
        public bool WorkerSupportsCancellation
        {
            get { return canCancelWorker; }
            set { canCancelWorker = value; }
        }

        private delegate void WorkerThreadStartDelegate(object argument);
    }
}
