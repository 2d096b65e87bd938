using System;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using NUnit.Framework;
using PrireRel.CybeTor.Plugin.Digora;
using PrireRel.CybeTor.Plugin.Facad;
using PrireRel.CybeTor.Plugin.Kodak;

namespace Plugins.Tests
{
    /// <summary>
    /// The patient plug-ins against the imaging stand-ins (stubs/ImagingStandIn for the programs
    /// started by command line, stubs/ImagingCom for the COM objects), which write what they are
    /// given to the log named by IMAGING_STANDIN_LOG.
    /// </summary>
    [TestFixture]
    public class PluginTests
    {
        private string standInLog;

        [SetUp]
        public void PointStandInsAtAFreshLog()
        {
            Environment.CurrentDirectory = TestContext.CurrentContext.TestDirectory;
            standInLog = Path.Combine(TestContext.CurrentContext.TestDirectory, "standin-" + Guid.NewGuid().ToString("N") + ".log");
            Environment.SetEnvironmentVariable("IMAGING_STANDIN_LOG", standInLog);
        }

        [Test, Timeout(120000)]
        public void KodakCreatesThePatientFolderAndStartsTheProgramWithThePatient()
        {
            if (Directory.Exists("PluginData"))
                Directory.Delete("PluginData", true);

            new Kodak().Execute("0101901235", "Ida Marie", "Hansen");

            string line = WaitForLogLine("ImagingStandIn.exe");
            StringAssert.Contains("args[\"-PPluginData/Kodak\\0101901235\" \"-NHansen_0101901235\" \"-FIda Marie\"]", line);
            Assert.IsTrue(Directory.Exists("PluginData/Kodak"));
        }

        [Test, Timeout(120000)]
        public void FacadStartsTheProgramWithThePatient()
        {
            new Facad().Execute("0101901235", "Ida Marie", "Hansen");

            StringAssert.Contains("args[\"-id\" \"0101901235\" \"-fn\" \"Ida Marie\" \"-ln\" \"Hansen\" \"-wl\" \"PluginData/Facad\"]", WaitForLogLine("ImagingStandIn.exe"));
        }

        [Test, Timeout(120000)]
        public void DigoraCreatesTheUnknownPatientAndOpensItInTheComObject()
        {
            // Mono has no user32, so FindWindow fails after the patient is handed over and the
            // plug-in reports it in a message box, which is closed here.
            Thread execute = new Thread(() => new Diagora().Execute("0101901236", "Ida Marie", "Hansen"));
            execute.Start();
            WaitForLogLine("ChangePatient");
            while (execute.IsAlive)
            {
                Form box = Application.OpenForms.Cast<Form>().FirstOrDefault();
                if (box != null)
                    box.BeginInvoke(new Action(box.Close));
                execute.Join(200);
            }

            string[] calls = File.ReadAllLines(standInLog).Select(l => l.Split('\t')[2]).ToArray();
            CollectionAssert.AreEqual(new[]
            {
                "OpenPatient(\"0101901236\", \"False\", \"False\", \"True\", \"False\")",
                "OpenPatient(\"010190-1236\", \"False\", \"False\", \"True\", \"False\")",
                "CreatePatient(\"0101901236\", \"Ida Marie Hansen\", \"True\")",
                "ChangePatient(\"0101901236\", \"Ida Marie Hansen\", \"\", \"False\", \"False\")",
            }, calls);
        }

        private string WaitForLogLine(string text)
        {
            for (int i = 0; i < 550; i++)
            {
                if (File.Exists(standInLog))
                {
                    // Shared with the plug-in's thread, which may be appending: a plain read would
                    // refuse its write (a sharing violation, which the plug-in shows in a message box).
                    using (StreamReader reader = new StreamReader(new FileStream(standInLog, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)))
                    {
                        string line = reader.ReadToEnd().Split('\n').FirstOrDefault(l => l.Contains(text));
                        if (line != null)
                            return line.TrimEnd('\r');
                    }
                }
                Thread.Sleep(100);
            }
            Assert.Fail("The stand-in logged no line with " + text);
            return null;
        }
    }
}
