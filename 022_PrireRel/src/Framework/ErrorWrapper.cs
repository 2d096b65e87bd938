/*
 * Gathers an exception and its surroundings so they can be shown or sent as one error report. The
 * constructor only stores what it is given, and nothing is formatted until Text is read. Text then
 * builds the report on each read: machine and time lines first, then every exception in the inner
 * chain, then the history and log sections when they hold anything.
 */
namespace PrireRel.Framework
{
    using System;
    using System.Collections;
    using System.Drawing;
    using System.Text;

    /// <summary>
    /// An unhandled exception together with what the error report needs: the last screens the
    /// user went through, the latest log lines, when the client started, the machine and a
    /// screenshot. Message is the error's own message, Text the report as plain text.
    /// </summary>
    public class ErrorWrapper
    {
        private readonly Exception _exception;
        private readonly ArrayList _history;
        private readonly string[] _logLines;
        private readonly DateTime _clientStartTime;
        private readonly Image _screenshot;

        public ErrorWrapper(Exception exception, ArrayList history, string[] logLines, DateTime clientStartTime, Image screenshot)
        {
            _exception = exception;
            _history = history;
            _logLines = logLines;
            _clientStartTime = clientStartTime;
            _screenshot = screenshot;
        }

        public string Message
        {
            get { return _exception.Message; }
        }

        public string Text
        {
            get
            {
                StringBuilder text = new StringBuilder();
                // The time is taken each time Text is read, not when the wrapper was made, so two
                // reads can differ.
                text.AppendLine("Time     : " + DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"));
                text.AppendLine("Started  : " + _clientStartTime.ToString("yyyy-MM-dd HH:mm:ss"));
                text.AppendLine("Machine  : " + Environment.MachineName);
                text.AppendLine("User     : " + Environment.UserName);
                text.AppendLine("OS       : " + Environment.OSVersion);
                text.AppendLine("CLR      : " + Environment.Version);
                text.AppendLine();
                // Walks from the outer exception inwards, so the root cause comes last. For
                // example, a wrapper around an IOException gives two blocks of type, message and
                // stack trace, with the IOException second.
                for (Exception ex = _exception; ex != null; ex = ex.InnerException)
                {
                    text.AppendLine(ex.GetType().FullName + ": " + ex.Message);
                    text.AppendLine(ex.StackTrace);
                }
                // A null or empty history or log leaves its whole section out, heading included.
                if (_history != null && _history.Count > 0)
                {
                    text.AppendLine();
                    text.AppendLine("History:");
                    foreach (object entry in _history)
                    {
                        // Entries are written through string concatenation, so each shows its
                        // ToString and a null entry gives an indented empty line.
                        text.AppendLine("  " + entry);
                    }
                }
                if (_logLines != null && _logLines.Length > 0)
                {
                    text.AppendLine();
                    text.AppendLine("Log:");
                    foreach (string line in _logLines)
                    {
                        text.AppendLine("  " + line);
                    }
                }
                return text.ToString();
            }
        }
    }
}
