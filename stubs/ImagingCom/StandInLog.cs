// Stand-in for the outside imaging programs' COM objects: the shared log of what they were given.
using System;
using System.IO;

namespace ImagingCom
{
    /// <summary>
    /// Appends one line per call to the stand-in log: the path in IMAGING_STANDIN_LOG, else
    /// imaging-standin.log in the temp folder.
    /// </summary>
    internal static class StandInLog
    {
        private static readonly object sync = new object();

        internal static string LogPath
        {
            get
            {
                string path = Environment.GetEnvironmentVariable("IMAGING_STANDIN_LOG");
                return string.IsNullOrEmpty(path) ? Path.Combine(Path.GetTempPath(), "imaging-standin.log") : path;
            }
        }

        internal static void Write(string source, string call, params object[] values)
        {
            string line = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") + "\t" + source + "\t" + call + "(" +
                string.Join(", ", Array.ConvertAll(values, v => v == null ? "null" : "\"" + v + "\"")) + ")";
            lock (sync)
            {
                File.AppendAllText(LogPath, line + Environment.NewLine);
            }
        }
    }
}
