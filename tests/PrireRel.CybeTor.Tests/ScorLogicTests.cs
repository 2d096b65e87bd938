using System;
using NUnit.Framework;
using PrireRel.CybeTor.Journal.UI.SCOR;

namespace PrireRel.CybeTor.Tests
{
    /// <summary>
    /// The SCOR (score.dk) marker conversion: marker 5 is the occlusal surface of a back tooth
    /// and the oral surface of a front tooth; other markers are not supported.
    /// </summary>
    [TestFixture]
    public class ScorLogicTests
    {
        [Test]
        public void MarkerFiveDependsOnTheTooth()
        {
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
            Assert.Throws<NotSupportedException>(() => ScoreLogicHelper.GetSurfaceCode(PrireRel.Journal.JournalHelper.CalcAnatomiIdFromToothName("6+"), "4"));
        }
    }
}
