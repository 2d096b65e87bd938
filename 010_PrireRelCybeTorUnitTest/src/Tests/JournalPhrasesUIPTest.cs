/*
 * Tests the static JournalPhrasesUIP.GenerateClosePhrasesUIPFunctionCompleteEventArgs, which turns
 * an array of PhraseObject into completion event args. Its ReturnValues carries a "phrase" entry
 * holding the texts joined by a blank line, and an "assignCompletionStatus" entry holding a bool.
 * An empty array must leave ReturnValues empty. Four tests cover every combination of two flags,
 * and together they fix the status as true whenever either phrase sets it.
 */
using log4net;
using System.Collections.Generic;
using System.Reflection;
using NUnit.Framework;
using PrireRel.General;
using PrireRel.CybeTor.Journal.UI.Phrases;

namespace PrireRel.CybeTor.UnitTest.Tests
{
    [TestFixture]
    class JournalPhrasesUIPTest
    {
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        [Test]
        public void GenerateClosePhrasesUIPFunctionCompleteEventArgsNoInputTest()
        {
            // Zero phrases must produce no entries at all, not an empty phrase or a false status.
            var result = JournalPhrasesUIP.GenerateClosePhrasesUIPFunctionCompleteEventArgs(new List<PhraseObject>().ToArray());

            Assert.AreEqual(0, result.ReturnValues.Count);
        }

        [Test]
        public void GenerateClosePhrasesUIPFunctionCompleteEventArgsSingleTextTest()
        {
            var result = JournalPhrasesUIP.GenerateClosePhrasesUIPFunctionCompleteEventArgs(new List<PhraseObject>()
            {
                new PhraseObject()
                {
                    PhraseText = "a",
                    AssignCompletionStatus = false
                }
            }.ToArray());

            // A single phrase comes back unchanged, with no separator added before or after it.
            Assert.AreEqual("a", result.ReturnValues["phrase"]);
        }

        [Test]
        public void GenerateClosePhrasesUIPFunctionCompleteEventArgsMultiTextTest()
        {
            var result = JournalPhrasesUIP.GenerateClosePhrasesUIPFunctionCompleteEventArgs(new List<PhraseObject>()
            {
                new PhraseObject()
                {
                    PhraseText = "a",
                    AssignCompletionStatus = false
                },
                new PhraseObject()
                {
                    PhraseText = "b",
                    AssignCompletionStatus = true
                }
            }.ToArray());

            // Worked example: "a" and "b" give "a", two Environment.NewLine sequences, then "b";
            // the separator goes only between phrases, in input order.
            Assert.AreEqual("a" + System.Environment.NewLine + System.Environment.NewLine + "b", result.ReturnValues["phrase"]);
        }

        [Test]
        public void GenerateClosePhrasesUIPFunctionCompleteEventArgsInputFalseTrueTest()
        {
            var result = JournalPhrasesUIP.GenerateClosePhrasesUIPFunctionCompleteEventArgs(new List<PhraseObject>()
            {
                new PhraseObject()
                {
                    // Empty texts isolate the flag: false then true gives true, so a later true is
                    // not lost.
                    PhraseText = "",
                    AssignCompletionStatus = false
                },
                new PhraseObject()
                {
                    PhraseText = "",
                    AssignCompletionStatus = true
                }
            }.ToArray());

            // The status is stored boxed, so it is cast back to bool before the check.
            Assert.IsTrue((bool)result.ReturnValues["assignCompletionStatus"]);
        }

        [Test]
        public void GenerateClosePhrasesUIPFunctionCompleteEventArgsInputTrueFalseTest()
        {
            var result = JournalPhrasesUIP.GenerateClosePhrasesUIPFunctionCompleteEventArgs(new List<PhraseObject>()
            {
                new PhraseObject()
                {
                    // True then false also gives true, so a later false does not reset an earlier
                    // true.
                    PhraseText = "",
                    AssignCompletionStatus = true
                },
                new PhraseObject()
                {
                    PhraseText = "",
                    AssignCompletionStatus = false
                }
            }.ToArray());

            Assert.IsTrue((bool)result.ReturnValues["assignCompletionStatus"]);
        }

        [Test]
        public void GenerateClosePhrasesUIPFunctionCompleteEventArgsInputTrueTrueTest()
        {
            var result = JournalPhrasesUIP.GenerateClosePhrasesUIPFunctionCompleteEventArgs(new List<PhraseObject>()
            {
                new PhraseObject()
                {
                    PhraseText = "",
                    AssignCompletionStatus = true
                },
                new PhraseObject()
                {
                    PhraseText = "",
                    AssignCompletionStatus = true
                }
            }.ToArray());

            Assert.IsTrue((bool)result.ReturnValues["assignCompletionStatus"]);
        }

        [Test]
        public void GenerateClosePhrasesUIPFunctionCompleteEventArgsInputFalseFalseTest()
        {
            var result = JournalPhrasesUIP.GenerateClosePhrasesUIPFunctionCompleteEventArgs(new List<PhraseObject>()
            {
                new PhraseObject()
                {
                    // Together with the three tests above, this fixes the status as an OR of the
                    // two flags: only all false gives false.
                    PhraseText = "",
                    AssignCompletionStatus = false
                },
                new PhraseObject()
                {
                    PhraseText = "",
                    AssignCompletionStatus = false
                }
            }.ToArray());

            Assert.IsFalse((bool)result.ReturnValues["assignCompletionStatus"]);
        }
    }
}
