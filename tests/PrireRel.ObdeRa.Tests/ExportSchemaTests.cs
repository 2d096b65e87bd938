/*
 * Checks that the sight-and-hearing export schema builds a CSV row with one header per field of
 * its semicolon-separated text line for the same entry, and writes a set referral flag as "1".
 */
using System;
using NUnit.Framework;
using NullableTypes;
using PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema;
using PrireRel.ObdeRa.Export;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// The export schemas' text lines and CSV rows, built from the schemas' data objects.
    /// </summary>
    [TestFixture]
    public class ExportSchemaTests
    {
        [Test]
        public void ASightExaminationsReferralIsInItsCsvRowAsInItsLine()
        {
            PreSchoolSightEntry entry = new PreSchoolSightEntry { SightEntryDate = new DateTime(2024, 5, 15), ClassName = "0a", RightEyeWithoutCorrection = "10",
                LeftEyeWithoutCorrection = "8", SightEntryBinocular = NullableBoolean.True, SightEntryReferral = NullableBoolean.True };
            synHoerelseSchema schema = new synHoerelseSchema();

            // The line ends with a semicolon, trimmed so Split yields no empty last field and the
            // count matches the CSV headers.
            string[] line = schema.genSynsUndersoegelse(entry).TrimEnd(';').Split(';');
            CsvRowData row = schema.genSynsUndersoegelseCsv(entry);
            Assert.AreEqual(line.Length, row.Headers.Count);
            Assert.AreEqual("1", row.GetValue("SightEntryReferral"));
        }
    }
}
