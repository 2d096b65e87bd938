/*
 * Exercises the dynamic schema code by loading XML test documents embedded in this assembly,
 * parsing them into question objects and groups, writing them back out, and importing a whole
 * schema definition. Each test opens a manifest resource named from the assembly name plus a
 * folder path. It reads that resource through either the questions panel or a DQGenerator and
 * asserts on the resulting objects. The round-trip tests feed generator output into a fresh
 * generator, so they check the writer and the reader together.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.IO;
using System.Reflection;

using NUnit.Framework;

using PrireRel.CybeTor.DynamicSchema.BM;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;
using PrireRel.CybeTor.DynamicSchema.UI.Import;

namespace PrireRel.CybeTor.UnitTest.DynamicSchema
{
    [TestFixture]
    public class DQUnitTest
    {
        public DQUnitTest()
        {

        }

        [Test]
        public void xmlDataValidation()
        {
            QuestionsPanel qp = new QuestionsPanel();

            // The name is built from the assembly name and the dotted folder path. It must match
            // how the file is embedded, or GetManifestResourceStream returns null.
            string resource_name = Assembly.GetExecutingAssembly().GetName().Name + @".DynamicSchema.testdata.xml";
            using (Stream str = Assembly.GetExecutingAssembly().GetManifestResourceStream(resource_name))
            {
                // Checked before LoadXML, so a missing resource fails with this message rather
                // than with a null stream inside the panel.
                Assert.IsNotNull(str, "unable to load testdata.xml");
                qp.LoadXML(str);
            }

            // testdata.xml holds one question, so the loop checks only that item's fields and its
            // single answer control.
            Assert.IsTrue(qp.QuestionItems.Count == 1);
            foreach (QuestionItem qitem in qp.QuestionItems)
            {
                DQObject dqdata = qitem.DQObject;

                Assert.AreEqual("question1", dqdata.QuestionText);
                Assert.AreEqual(0, dqdata.SortOrder);
                Assert.IsFalse(dqdata.font.Bold);
                Assert.AreEqual(100, dqdata.Width);
                Assert.IsTrue(dqdata.AnswerControlCollection.Count == 1);
            }

        }

        [Test]
        public void testSchema1()
        {
            string resource_name = Assembly.GetExecutingAssembly().GetName().Name + @".DynamicSchema.testschema1.xml";
            DQGenerator generator = new DQGenerator(true);
            Stream str = Assembly.GetExecutingAssembly().GetManifestResourceStream(resource_name);
            List<DQObject> dqObjects = generator.GetAllObjects(str);
            // GetAllGroups takes no stream, so it reads groups from the generator itself, here
            // after GetAllObjects has parsed the schema.
            Dictionary<string, Group> dic = generator.GetAllGroups();
            str.Close();

            Assert.AreEqual(dqObjects.Count, 43);
            Assert.AreEqual(dic.Count, 1);

            // The dictionary holds exactly one group, as asserted above, so the first value is
            // that group. Each of the 43 objects must carry its id as a string.
            Group grp = (Group) new ArrayList(dic.Values)[0];
            foreach (DQObject fobj in dqObjects)
            {
                Assert.AreEqual(fobj.groupid, grp.GroupId.ToString());
            }
        }

        [Test]
        public void AnAnswerAndACaptionWithAmpersandAndBracketsReadBack()
        {
            Stream str = Assembly.GetExecutingAssembly().GetManifestResourceStream(Assembly.GetExecutingAssembly().GetName().Name + @".DynamicSchema.testdata.xml");
            List<DQObject> dqObjects = new DQGenerator(true).GetAllObjects(str);
            str.Close();
            DQAnswer answer = (DQAnswer)dqObjects[0].AnswerControlCollection[0];
            // Ampersand and angle brackets must be escaped in XML, so this passes only if
            // GenerateXML escapes them and the reader restores them.
            answer.AnswerValue = "Ja & <nej>";
            // Set through the designer but read back below from AnswerControlProperties under the
            // same key, so the value must travel through the XML into that property bag.
            answer.PropertiesDesigner.SKSDescription = "Mund & tænder";

            string xml = DQGenerator.GenerateXML(dqObjects, new List<Group>());
            List<DQObject> readBack = new DQGenerator(true).GetAllObjects(xml);

            Assert.AreEqual(1, readBack.Count);
            DQAnswer readAnswer = (DQAnswer)readBack[0].AnswerControlCollection[0];
            Assert.AreEqual("Ja & <nej>", readAnswer.AnswerValue);
            Assert.AreEqual("Mund & tænder", readAnswer.AnswerControlProperties["SKSDescription"]);
        }

        [Test]
        public void AnImportedSchemaKeepsTheAfternoonHourOfItsVersion()
        {
            Stream str = Assembly.GetExecutingAssembly().GetManifestResourceStream(Assembly.GetExecutingAssembly().GetName().Name + @".DynamicSchema.testdata.xml");
            string xml = new StreamReader(str).ReadToEnd();
            str.Close();
            // The import text has one Key:Value per line, separated by CRLF, with the schema XML
            // last. Version is written day-month-year with a 24-hour time.
            string file = "Name:Skema\r\nTypeId:1\r\nSKSCode:TMSD001\r\nVersion:15-12-2026 14:05:00\r\nClinics:\r\nXML:" + xml + "\r\n";

            PrireRel.General.SchemaDefinitionObject sdo = ImportExportUIP.ImportSchemaDefinition(file, false);

            // Expects hour 14 and not 2, so the import must read the time as 24-hour.
            Assert.AreEqual(new DateTime(2026, 12, 15, 14, 5, 0), sdo.Version);
        }

        private static string AssemblyDirectory
        {
            get
            {
                // CodeBase is a file URI. UriBuilder.Path yields its escaped path,
                // UnescapeDataString turns sequences such as %20 back into characters, and
                // GetDirectoryName drops the assembly file name.
                UriBuilder uri = new UriBuilder(Assembly.GetExecutingAssembly().CodeBase);
                return Path.GetDirectoryName(Uri.UnescapeDataString(uri.Path));
            }
        }
        public void GenerateXMLTest()
        {
            string resource_name = Assembly.GetExecutingAssembly().GetName().Name + @".DynamicSchema.testschema1.xml";
            DQGenerator generator = new DQGenerator(true);
            Stream str = Assembly.GetExecutingAssembly().GetManifestResourceStream(resource_name);
            Assert.IsNotNull(str);
            List<DQObject> dqObjects = generator.GetAllObjects(str);
            Dictionary<string, Group> dic = generator.GetAllGroups();
            str.Close();

            Assert.AreEqual(dqObjects.Count, 43);
            Assert.AreEqual(dic.Count, 1);

            List<Group> groups = new List<Group>(dic.Values);
            string destRes = DQGenerator.GenerateXML(dqObjects, groups);



            // The first stream was closed after parsing, so the resource is opened again to read
            // its raw text.
            str = Assembly.GetExecutingAssembly().GetManifestResourceStream(resource_name);
            StreamReader reader = new StreamReader(str);
            string orig = reader.ReadToEnd();
            reader.Close();

            // Fix differences between the dest line breaking and the original line breaking
            destRes = destRes.Replace("\r\n", "\n");
            orig = orig.Replace("\r\n", "\n");

            // Passes only if the output matches the source character for character apart from line
            // endings, including element order and formatting.
            Assert.AreEqual(orig, destRes, "generated xml was different to original");
        }
    }
}
