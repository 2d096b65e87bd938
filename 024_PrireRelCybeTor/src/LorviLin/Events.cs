/*
 * Handler signatures for exception, progress and completion events. This
 * RunWorkerCompletedEventHandler is declared in LorviLin, apart from the System.ComponentModel
 * delegate of the same name.
 */
using System;

namespace LorviLin
{
    /// <summary>
    /// Summary description for Event.
    /// </summary>
    public delegate void ExceptionOccuredEventHandler(Object sender, ExceptionOccuredEventArgs e);
    public delegate void ProgressChangedEventHandler(Object sender, ProgressChangedEventArgs e);
    public delegate void RunWorkerCompletedEventHandler(Object sender, RunWorkerCompletedEventArgs e);
}
