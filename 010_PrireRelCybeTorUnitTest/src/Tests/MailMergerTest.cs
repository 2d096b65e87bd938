/*
 * Tests MailMerger, built with ";" and Environment.NewLine, against stub data managers placed in
 * the static DataManagerFactory. Before each test, Init builds a patient with id 1, a mother with
 * RelationType 1 and a father with RelationType 2, then installs stubs that hand back these same
 * objects. Because the stubs return references rather than copies, a test that edits a family
 * member's address or name after Init changes what the merger sees. The tests check the computed
 * merge field names, the formatted CPR in merged rows, and how ResolveComputedRelationName chooses
 * and filters parents.
 */
using log4net;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;
using NUnit.Framework;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.FamilyMember.DL;
using PrireRel.CybeTor.Institution.DL;
using PrireRel.CybeTor.Patient.DL;
using InstitutionObject = PrireRel.General.InstitutionObject;

namespace PrireRel.CybeTor.UnitTest.Tests
{
    [TestFixture]
    class MailMergerTest
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// NUnit builds this fixture instance once for all its tests by default, so the merger is
        /// shared, while Init rebuilds the data before each test.
        /// </summary>
        public MailMergerTest()
        {
            // The fixture does not derive from BaseUnitTest, so it calls the static console
            // logging setup itself.
            BaseUnitTest.InitConsoleLogging();
            mailMerger = new MailMerger(";", Environment.NewLine);
        }

        /// <summary>
        /// Stub whose GetObjectByID ignores the ID and returns a new institution named "sdfsdf";
        /// the aliased InstitutionObject is the PrireRel.General type. Every other override throws
        /// NotImplementedException, so a test that reaches one fails at once.
        /// </summary>
        private class DummyInstitutionDataManager : InstitutionManager
        {
            public override DataObject GetObjectByID(string ID)
            {
                return new InstitutionObject()
                {
                    Name = "sdfsdf"
                };
            }
            protected override CreateCommand GetCreateCommand()
            {
                throw new System.NotImplementedException();
            }

            protected override FindCommand GetFindCommand()
            {
                throw new System.NotImplementedException();
            }

            protected override DataObject GetNewCriteriaDataObject()
            {
                throw new System.NotImplementedException();
            }

            protected override DataObject GetNewDataObject()
            {
                throw new System.NotImplementedException();
            }

            protected override RemoveCommand GetRemoveCommand()
            {
                throw new System.NotImplementedException();
            }

            protected override UpdateCommand GetUpdateCommand()
            {
                throw new System.NotImplementedException();
            }
        } 

        /// <summary>
        /// Stub that returns the patient given to its constructor for any ID; the remaining
        /// overrides throw NotImplementedException.
        /// </summary>
        private class DummyPatientDataManager : PatientDataManager
        {
            private readonly PatientObject patient;

            public DummyPatientDataManager(PatientObject patient)
            {
                this.patient = patient;
            }

            public override DataObject GetObjectByID(string ID)
            {
                return patient;
            }
            protected override CreateCommand GetCreateCommand()
            {
                throw new System.NotImplementedException();
            }

            protected override FindCommand GetFindCommand()
            {
                throw new System.NotImplementedException();
            }

            protected override DataObject GetNewCriteriaDataObject()
            {
                throw new System.NotImplementedException();
            }

            protected override DataObject GetNewDataObject()
            {
                throw new System.NotImplementedException();
            }

            protected override RemoveCommand GetRemoveCommand()
            {
                throw new System.NotImplementedException();
            }

            protected override UpdateCommand GetUpdateCommand()
            {
                throw new System.NotImplementedException();
            }
        }

        /// <summary>
        /// Stub serving the shared family member list and ignoring every ID and patient id it is
        /// given; unused overrides throw NotImplementedException.
        /// </summary>
        private class DummyFamilyMemberDataManager : FamilyMemberDataManager
        {
            private readonly List<FamilyMemberObject> list = new List<FamilyMemberObject>();

            public DummyFamilyMemberDataManager(List<FamilyMemberObject> list)
            {
                this.list = list;
            }

            public override DataObject GetObjectByID(string ID)
            {
                // This is always the first entry, the mother as Init orders the list; an empty
                // list would make the indexer throw ArgumentOutOfRangeException.
                return list[0];
            }

            public override IEnumerable<FamilyMemberObject> FindPatientFamilyMembers(int patientid)
            {
                // ToArray copies the list but not its members, so edits a test makes to a family
                // member object after Init still show, while entries added to the list after this
                // call would not.
                return list.ToArray();
            }
            protected override CreateCommand GetCreateCommand()
            {
                throw new System.NotImplementedException();
            }

            protected override FindCommand GetFindCommand()
            {
                throw new System.NotImplementedException();
            }

            protected override DataObject GetNewCriteriaDataObject()
            {
                throw new System.NotImplementedException();
            }

            protected override DataObject GetNewDataObject()
            {
                throw new System.NotImplementedException();
            }

            protected override RemoveCommand GetRemoveCommand()
            {
                throw new System.NotImplementedException();
            }

            protected override UpdateCommand GetUpdateCommand()
            {
                throw new System.NotImplementedException();
            }
        }

        /// <summary>
        /// Runs before each test and builds fresh objects and stubs, so the address and name
        /// changes made by single tests do not carry over to the next.
        /// </summary>
        [SetUp]
        public void Init()
        {
            patient = new PatientObject();
            patient.PatientId = 1;
            patient.Firstname = "Adam";
            patient.Lastname = "Olsen";
            patient.Cpr = "0506737373";

            familyMemberObjectMother = new FamilyMemberObject();
            familyMemberObjectMother.PatientId = 1;
            familyMemberObjectMother.RelationId = "12345678";
            familyMemberObjectMother.FirstName = "Yvonne";
            familyMemberObjectMother.LastName = "Olsen";
            // The tests expect RelationType 1 to be resolved as the mother and 2 as the father.
            familyMemberObjectMother.RelationType = 1;

            familyMemberObjectFather = new FamilyMemberObject();
            familyMemberObjectFather.PatientId = 1;
            familyMemberObjectFather.RelationId = "11223344";
            familyMemberObjectFather.FirstName = "Lars";
            familyMemberObjectFather.LastName = "Olsen";
            familyMemberObjectFather.RelationType = 2;

            // List order fixes which object the stub's GetObjectByID returns.
            familyMemberObjects = new List<FamilyMemberObject>();
            familyMemberObjects.Add(familyMemberObjectMother);
            familyMemberObjects.Add(familyMemberObjectFather);

            // These are static factory members, so the stubs are process-wide for as long as they
            // stay assigned.
            DataManagerFactory.InstitutionDataManager = new DummyInstitutionDataManager();
            DataManagerFactory.PatientDataManager = new DummyPatientDataManager(patient);
            DataManagerFactory.FamilyMemberDataManager = new DummyFamilyMemberDataManager(familyMemberObjects);
        }

        private PatientObject patient;

        private FamilyMemberObject familyMemberObjectMother;

        private FamilyMemberObject familyMemberObjectFather;

        private List<FamilyMemberObject> familyMemberObjects;

        private MailMerger mailMerger;

        [Test]
        public void GetPatientMergeFieldListEnsureComputedParentNameTest()
        {
            // Each of the three field-list tests scans for an exact, case-sensitive name match,
            // since string.Equals compares ordinally.
            var exportItemList = this.mailMerger.GetPatientMergeFieldList();
            bool success = false;

            foreach (ExportItem item in exportItemList)
            {
                if (item.Name.Equals("computedParentName"))
                {
                    success = true;
                    break;
                }
            }

            Assert.True(success);
        }

        [Test]
        public void GetPatientMergeFieldListEnsurecomputedMotherNameTest()
        {
            var exportItemList = this.mailMerger.GetPatientMergeFieldList();
            bool success = false;

            foreach (ExportItem item in exportItemList)
            {
                if (item.Name.Equals("computedMotherName"))
                {
                    success = true;
                    break;
                }
            }

            Assert.True(success);
        }
        [Test]
        public void GetPatientMergeFieldListEnsurecomputedFatherNameTest()
        {
            var exportItemList = this.mailMerger.GetPatientMergeFieldList();
            bool success = false;

            foreach (ExportItem item in exportItemList)
            {
                if (item.Name.Equals("computedFatherName"))
                {
                    success = true;
                    break;
                }
            }

            Assert.True(success);
        }

        [Test]
        public void ResolveMassagedCprTest()
        {
            var exportItemList = this.mailMerger.GetPatientMergeFieldList();

            // The patient XML is merged with the element name "patient" and the full field list;
            // the output must include the CPR as Formatter.MassageCPRString formats it.
            var result = this.mailMerger.GetMergeDataRows(this.patient.XML, "patient", exportItemList);
            Assert.IsTrue(result.Contains(Formatter.MassageCPRString(this.patient.Cpr)));
        }

        [Test]
        public void ResolveComputedMotherNameTest()
        {
            // The node is the first "patient" element in the patient XML, and the two flags select
            // mother and father in that order. Neither the patient nor the mother has a street
            // address set, so their addresses count as matching.
            var result = this.mailMerger.ResolveComputedRelationName(this.patient.XML.GetElementsByTagName("patient")[0], true, false);
            Assert.AreEqual(this.familyMemberObjectMother.FullName, result);
        }

        [Test]
        public void ResolveComputedMotherNameWrongAddressTest()
        {
            // Only the mother's address changes; with the father not requested, the result must be
            // null or empty.
            this.familyMemberObjectMother.StreetAddress = "different than patient";
            Assert.That(this.mailMerger.ResolveComputedRelationName(this.patient.XML.GetElementsByTagName("patient")[0], true, false), Is.Null.Or.Empty);
        }

        [Test]
        public void ResolveComputedMotherNameDeceasedTest()
        {
            // The "[Afdød]" prefix on the first name must exclude the mother even though her
            // address still matches.
            this.familyMemberObjectMother.FirstName = "[Afdød]" + this.familyMemberObjectMother.FirstName;
            Assert.That(this.mailMerger.ResolveComputedRelationName(this.patient.XML.GetElementsByTagName("patient")[0], true, false), Is.Null.Or.Empty);
        }
       
        [Test]
        public void ResolveComputedFatherNameTest()
        {
            // Flags false, true request only the father.
            var result = this.mailMerger.ResolveComputedRelationName(this.patient.XML.GetElementsByTagName("patient")[0], false, true);
            Assert.AreEqual(this.familyMemberObjectFather.FullName, result);
        }
        
        [Test]
        public void ResolveComputedFatherNameWrongAdressTest()
        {
            this.familyMemberObjectFather.StreetAddress = "different than patient";
            Assert.That(this.mailMerger.ResolveComputedRelationName(this.patient.XML.GetElementsByTagName("patient")[0], false, true), Is.Null.Or.Empty);
        }

        [Test]
        public void ResolveComputedFatherNameDeathTest()
        {
            // The same name-prefix rule as for the mother, applied to the father.
            this.familyMemberObjectFather.FirstName = "[Afdød]" + this.familyMemberObjectFather.FirstName;
            Assert.That(this.mailMerger.ResolveComputedRelationName(this.patient.XML.GetElementsByTagName("patient")[0], false, true), Is.Null.Or.Empty);
        }

        [Test]
        public void ResolveComputedParentNameTest()
        {
            var result = this.mailMerger.ResolveComputedRelationName(this.patient.XML.GetElementsByTagName("patient")[0], true, true);
            // Worked example: with both flags true and both addresses matching, the result is the
            // mother's FullName, then the four literal characters \r\n, then the father's
            // FullName. This is not the Environment.NewLine given to the constructor.
            Assert.AreEqual(this.familyMemberObjectMother.FullName + "\\r\\n" + this.familyMemberObjectFather.FullName, result);
        }
        
        [Test]
        public void ResolveComputedParentNameBothWrongAddressTest()
        {
            this.familyMemberObjectFather.StreetAddress = "different than patient";
            this.familyMemberObjectMother.StreetAddress = "different than patient";

            // With neither parent matching, the result must be empty, with no separator left
            // behind.
            Assert.IsEmpty(this.mailMerger.ResolveComputedRelationName(this.patient.XML.GetElementsByTagName("patient")[0], true, true));
        }

        [Test]
        public void ResolveComputedParentNameFatherWrongAddressTest()
        {
            this.familyMemberObjectFather.StreetAddress = "different than patient";

            var result = this.mailMerger.ResolveComputedRelationName(this.patient.XML.GetElementsByTagName("patient")[0], true, true);
            // Only the mother remains, so her name comes back alone with no separator.
            Assert.AreEqual(this.familyMemberObjectMother.FullName, result);
        }

        [Test]
        public void ResolveComputedParentNameMotherWrongAddressTest()
        {
            this.familyMemberObjectMother.StreetAddress = "different than patient";

            var result = this.mailMerger.ResolveComputedRelationName(this.patient.XML.GetElementsByTagName("patient")[0], true, true);
            // Here only the father is left, and his name is returned alone, so dropping the first
            // parent does not leave a leading separator.
            Assert.AreEqual(this.familyMemberObjectFather.FullName, result);
        }
    }
}
