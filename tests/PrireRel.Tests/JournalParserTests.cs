/*
 * Feeds typed journal text through JournalParser, which is set up once per fixture from a keyword
 * file and the parser configuration. The tests check keyword codes, anatomy ids, notes,
 * interventions and medication on the resulting lines, as well as the errors for unknown words and
 * mixed tooth ranges. One test runs CariesJournalLexer and CariesJournalParser directly on a tooth
 * location. Another subclasses JournalEntryManager with two fixed tissue symbols and counts the
 * soft parts it derives.
 */
using System.Collections.Generic;
using System.Collections.Specialized;
using System.IO;
using NUnit.Framework;
using PrireRel.Journal;
using PrireRel.Journal.Parser;
using PrireRel.Journal.Parser.Exceptions;
using PrireRel.Journal.Parser.Model;

namespace PrireRel.Tests
{
    /// <summary>
    /// Typed journal lines through JournalParser, with the keywords of TestData/JournalKeywords.xml
    /// and the follow sets the client ships (Config/JournalParserConfig.xml).
    /// </summary>
    [TestFixture]
    public class JournalParserTests
    {
        private JournalParser parser;

        [OneTimeSetUp]
        public void LoadKeywords()
        {
            // initialize is static and takes the keyword file first and the parser configuration
            // second. It runs once before the shared parser instance is created, and every test
            // uses that instance.
            string dir = TestContext.CurrentContext.TestDirectory;
            JournalParser.initialize(
                Path.Combine(dir, "TestData", "JournalKeywords.xml"),
                Path.Combine(dir, "Config", "JournalParserConfig.xml"));
            parser = new JournalParser();
        }

        [Test]
        public void DiagnosisOnToothIsParsedIntoKeywordCodeAndAnatomy()
        {
            // In these asserts, 6+ gives anatomy 16 and +6 gives 26, so the side of the plus sign
            // changes the number.
            JournalEntry entry = parser.parseEntry("Caries 6+");

            Assert.AreEqual(1, entry.LineList.Count);
            Diagnosis diagnosis = ((JournalLine)entry.LineList[0]).Diagnosis;
            Assert.AreEqual("Caries", diagnosis.Id);
            Assert.AreEqual("TMTAA0101", diagnosis.GEPJCode);
            Assert.AreEqual(16, diagnosis.Location.AnatomyId);
        }

        [Test]
        public void ToothSideSelectsTheSideAnatomy()
        {
            // The lower-case "car" resolves to the same code as Caries. The side suffix .2 turns
            // tooth 16 into 1602.
            JournalEntry entry = parser.parseEntry("car 6+.2");

            Diagnosis diagnosis = ((JournalLine)entry.LineList[0]).Diagnosis;
            Assert.AreEqual("TMTAA0101", diagnosis.GEPJCode);
            Assert.AreEqual(1602, diagnosis.Location.AnatomyId);
        }

        [Test]
        public void MilkToothKeepsItsLeadingZero()
        {
            // The leading zero is kept, so 05+ gives 55.
            JournalEntry entry = parser.parseEntry("Caries 05+");

            Assert.AreEqual(55, ((JournalLine)entry.LineList[0]).Diagnosis.Location.AnatomyId);
        }

        [Test]
        public void DiagnosisWithInterventionAndDosedMedication()
        {
            // One line carries a diagnosis, a tooth, an intervention, and a medication with dose
            // and unit, plus a quoted note. The note lands on the diagnosis without its quotes.
            JournalEntry entry = parser.parseEntry("Caries profunda +6 Fyldning med 2 ml Xylocain 'smerter'");

            Diagnosis diagnosis = ((JournalLine)entry.LineList[0]).Diagnosis;
            Assert.AreEqual("TMTAA0102", diagnosis.GEPJCode);
            Assert.AreEqual(26, diagnosis.Location.AnatomyId);
            Assert.AreEqual("smerter", diagnosis.Note);

            Intervention intervention = (Intervention)diagnosis.InterventionList[0];
            Assert.AreEqual("TMTAA0201", intervention.GEPJCode);
            // Without a location of its own the intervention takes the diagnosis location.
            Assert.AreEqual(26, intervention.Location.AnatomyId);

            MedSpec medication = (MedSpec)intervention.MedSpec[0];
            Assert.AreEqual("TMTAA2001", medication.MedMat.GEPJCode);
            // The dose amount is kept as the string "2", not as a number.
            Assert.AreEqual("2", medication.Dosage.Amount);
            Assert.AreEqual("TMTAQ01", medication.Dosage.GEPJCode);
        }

        [Test]
        public void EachLineBecomesAJournalLine()
        {
            // CRLF separates the lines. A line starting with an intervention keyword fills
            // Intervention instead of Diagnosis, and a line holding only a quoted note fills only
            // Note.
            JournalEntry entry = parser.parseEntry("Caries 6+\r\nEkstraktion OK\r\n'kontrol om et år'");

            Assert.AreEqual(3, entry.LineList.Count);
            Assert.AreEqual("TMTAA0101", ((JournalLine)entry.LineList[0]).Diagnosis.GEPJCode);
            Intervention extraction = ((JournalLine)entry.LineList[1]).Intervention;
            Assert.AreEqual("TMTAA0202", extraction.GEPJCode);
            // The location OK gives anatomy 401.
            Assert.AreEqual(401, extraction.Location.AnatomyId);
            Assert.AreEqual("kontrol om et år", ((JournalLine)entry.LineList[2]).Note);
        }

        [Test]
        public void UnknownKeywordIsReportedWithItsText()
        {
            // The error is wrapped: the JournalParserException holds a
            // JournalRecognitionException, the unknown word and the 1-based line number.
            JournalParserException ex = Assert.Throws<JournalParserException>(() => parser.parseEntry("Karies 6+"));

            Assert.IsInstanceOf<JournalRecognitionException>(ex.InnerException);
            Assert.AreEqual("Karies", ex.HelpMessage.UnknownText);
            Assert.AreEqual(1, ex.Line);
        }

        [Test]
        public void UnknownKeywordOnLaterLineIsReportedOnThatLine()
        {
            JournalParserException ex = Assert.Throws<JournalParserException>(() => parser.parseEntry("Caries 6+\r\nCaries +6 Fylding"));

            Assert.AreEqual("Fylding", ex.HelpMessage.UnknownText);
            Assert.AreEqual(2, ex.Line);
        }

        [Test]
        public void RangeMixingMilkAndPermanentTeethIsRejected()
        {
            // 6+:05+ is a range from a permanent tooth to a milk tooth. The error asks for the
            // line to be marked and its message contains "mælketænder".
            JournalParserException ex = Assert.Throws<JournalParserException>(() => parser.parseEntry("Caries 6+:05+"));

            Assert.IsTrue(ex.HelpMessage.MarkLine);
            StringAssert.Contains("mælketænder", ex.HelpMessage.Message);
        }

        /// <summary>
        /// A location modifier written before the first of a list of teeth or jaws belongs to that
        /// first one alone.
        /// </summary>
        [Test]
        public void ALocationModifierBeforeAListStaysOnItsFirstEntry()
        {
            // toothlocation parses a location alone. In the printed form, m stays on (m6+), while
            // the final + reaches 7 and 8 as well. Likewise M stays on OK only and not on UK.
            Assert.AreEqual("{(m6+)(7+)(8+)}", new CariesJournalParser(new CariesJournalLexer(new StringReader("m6,7,8+ "))).toothlocation().ToString());
            Assert.AreEqual("{(MOK)(UK)}", new CariesJournalParser(new CariesJournalLexer(new StringReader("M OK,UK "))).toothlocation().ToString());
        }

        /// <summary>
        /// The soft parts the journal manager gives the parser from its tissue symbols: a symbol
        /// without a synonym, or with its term as synonym, gives its term once.
        /// </summary>
        [Test]
        public void TissueSymbolsWithoutOrWithTheTermAsSynonymGiveOneSoftPartEach()
        {
            // Papil has no synonym, and Tunge's synonym differs from its term only in case. Each
            // gives one soft part, for a total of 2.
            Assert.AreEqual(2, new TissueSymbols().ParserSoftParts.Count);
        }

        /// <summary>
        /// Fills the symbols from fixed data and leaves locations and visual metadata empty, so
        /// only the soft-part derivation is tested.
        /// </summary>
        private class TissueSymbols : JournalEntryManager
        {
            public TissueSymbols() : base(null) { }

            protected override void GetSymbols()
            {
                // A case-insensitive Hashtable treats "Tunge" and "tunge" as the same key.
                ParserSoftParts = CollectionsUtil.CreateCaseInsensitiveHashtable();
                Symbols = new Dictionary<string, JournalSymbolObject>();
                Symbols.Add("TMTBBA0902", new JournalSymbolObject { ClassId = "TMTBBA0902", Term = "Papil" });
                Symbols.Add("TMTBBA0903", new JournalSymbolObject { ClassId = "TMTBBA0903", Term = "Tunge", Synonym = "tunge" });
            }

            protected override void GetLocations() { }

            protected override void GetVisualMetaData() { }
        }
    }
}
