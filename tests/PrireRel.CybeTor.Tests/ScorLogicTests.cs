/*
 * Tests ScoreLogicHelper's mapping of SCOR marker "5" to a surface code. The surface depends on
 * the tooth's anatomy ID, which JournalHelper computes from a tooth name. It also tests
 * SCORLogic's private UpdateToothStatus, reached by reflection. That test uses a
 * ContinuationBusinessManager put in edit mode for a new patient on the server.
 */
using System;
using System.Collections;
using System.Reflection;
using NUnit.Framework;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.UI.SCOR;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.Tests
{
    /// <summary>
    /// The SCOR (score.dk) marker conversion: marker 5 is the occlusal surface of a back tooth
    /// and the oral surface of a front tooth; other markers are not supported. A milk tooth no
    /// longer charted present gets an active absence diagnosis (against the application-server
    /// stand-in).
    /// </summary>
    [TestFixture]
    public class ScorLogicTests
    {
        [Test]
        public void MarkerFiveDependsOnTheTooth()
        {
            // GetSurfaceCode takes an anatomy ID, so tooth names are converted first.
            int frontTooth = PrireRel.Journal.JournalHelper.CalcAnatomiIdFromToothName("1+");
            int backTooth = PrireRel.Journal.JournalHelper.CalcAnatomiIdFromToothName("6+");

            Assert.AreEqual((int)ScoreLogicHelper.ToothSurface.Ora, ScoreLogicHelper.GetSurfaceCode(frontTooth, "5"));
            Assert.AreEqual((int)ScoreLogicHelper.ToothSurface.Okk, ScoreLogicHelper.GetSurfaceCode(backTooth, "5"));
        }

        [Test]
        public void OnlyMarkerFiveIsSupported()
        {
            Assert.IsTrue(ScoreLogicHelper.IsSupported("5"));
            Assert.IsFalse(ScoreLogicHelper.IsSupported("4"));
            Assert.IsFalse(ScoreLogicHelper.IsSupported("x"));
            // An unsupported marker throws NotSupportedException instead of returning a code.
            Assert.Throws<NotSupportedException>(() => ScoreLogicHelper.GetSurfaceCode(PrireRel.Journal.JournalHelper.CalcAnatomiIdFromToothName("6+"), "4"));
        }

        [Test]
        public void AMilkToothNoLongerChartedPresentGetsAnActiveAbsenceDiagnosis()
        {
            // LogInWithNewPatient logs in by itself, so this fixture has no SetUp.
            PatientObject patient = ServerLogin.LogInWithNewPatient(new PatientObject { PatientId = 0, Firstname = "Mælketand" });
            PrireRel.Framework.Statics.TMCApprover = PrireRel.Framework.Statics.TMCUser;
            ContinuationBusinessManager cbm = new ContinuationBusinessManager(patient);
            cbm.Edit();
            int milkTooth = PrireRel.Journal.JournalHelper.CalcAnatomiIdFromToothName("05+");
            DiagnoseItem present = cbm.createDiagnoseItem("DK007Q", new LocationReference(milkTooth), null);
            // The diagnosis is added to DiagnosesWithoutImported, while the result is looked for
            // in Diagnoses.
            cbm.DiagnosesWithoutImported.Add(present);

            // Only tooth "6+" is charted, so the milk tooth "05+" with its diagnosis is missing
            // from the charted list.
            ArrayList charted = new ArrayList { PrireRel.Journal.JournalHelper.CalcAnatomiIdFromToothName("6+") };
            // UpdateToothStatus is static and non-public, so it is invoked through reflection with
            // the charted list, the business manager and null as its three arguments.
            typeof(SCORLogic).GetMethod("UpdateToothStatus", BindingFlags.Static | BindingFlags.NonPublic).Invoke(null, new object[] { charted, cbm, null });

            DiagnoseItem absent = null;
            // If several diagnoses carry the code, the last one wins.
            foreach (DiagnoseItem di in cbm.Diagnoses)
                if (di.SKSCode == "DK007R")
                    absent = di;
            // The existing diagnosis's status code changes as well as a new diagnosis being added.
            Assert.AreEqual("TMTABA05", present.Status.SKScode);
            Assert.IsNotNull(absent);
            Assert.AreEqual("TMTABA01", absent.Status.SKScode);
        }
    }
}
