// Stand-in for every outside imaging program that the patient plug-ins start by command line
// (VixWin, Facad, CliniView, Tiops, Sidexis, Kodak, 3Shape OrthoAnalyzer, OnePix, OnyxCeph, Scanora...).
// Also the audiometer program that the child-health client's sight/hearing screen starts, and the
// Word that its mail merge starts with the template and the merge switch.
using System;
using System.IO;

namespace ImagingStandIn
{
    /// <summary>
    /// Appends the program path it was started as, its arguments and its working directory to the
    /// stand-in log (IMAGING_STANDIN_LOG, else imaging-standin.log in the temp folder) and exits 0.
    /// </summary>
    public static class Program
    {
        public static int Main(string[] args)
        {
            string path = Environment.GetEnvironmentVariable("IMAGING_STANDIN_LOG");
            if (string.IsNullOrEmpty(path))
            {
                path = Path.Combine(Path.GetTempPath(), "imaging-standin.log");
            }

            string[] arguments = Array.ConvertAll(args, a => "\"" + a + "\"");
            string line = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") + "\t" + Environment.GetCommandLineArgs()[0] + "\t" +
                "args[" + string.Join(" ", arguments) + "]\tcwd=" + Environment.CurrentDirectory;
            File.AppendAllText(path, line + Environment.NewLine);
            return 0;
        }
    }
}
