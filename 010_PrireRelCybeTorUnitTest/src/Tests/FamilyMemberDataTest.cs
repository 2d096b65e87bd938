/*
 * Integration tests that create family member records for a patient through
 * DataManagerFactory.FamilyMemberDataManager and read them back with FindPatientFamilyMembers.
 * Each test takes a patient from EnsurePatient, deletes that patient's family members, clears the
 * family member and patient caches, asserts zero records, creates one, clears the caches again,
 * and checks one record and its field values. The modify tests then Update the fetched record and
 * repeat the clear-and-read step. Since every test first empties the patient's relations, no test
 * depends on another's leftovers. A one-time teardown removes relations of patients matching
 * CONST_FIRSTNAME.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using log4net;
using NUnit.Framework;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.FamilyMember.DL;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.UnitTest.Tests
{
	/// <summary>
	/// The Online category lets a test run include or exclude this whole fixture by category name.
	/// </summary>
	[TestFixture, Category("Online")]
	class FamilyMemberDataTest : BaseUnitTest
	{
		/// <summary>
		/// Logger keyed on this class's type, found by reflection on the current method's declaring
		/// type.
		/// </summary>
		private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		/// <summary>
		/// Value the teardown matches against the patients' "firstName" field; patients with any
		/// other first name are not reached by the cleanup.
		/// </summary>
		private static string CONST_FIRSTNAME = "UNITTEST";

		#region Tests
		[Test]
		public void CreateFamilyMember()
		{
			// The patient comes from the base class helper, and the assert requires a non-null
			// result before anything is written.
			PatientObject patient = EnsurePatient();
			Assert.IsNotNull(patient);

			// Deleting existing relations first is what lets the zero-count assertion below hold
			// even when an earlier test or run left records for this patient.
			RemoveExistingRelations(patient);

			// Both caches are emptied before each lookup, so the count and fields checked next
			// come from a read made after the cache clear, not from objects held since the remove
			// or create calls.
			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			// The returned enumerable is copied into a list so its Count can be asserted.
			List<FamilyMemberObject> fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(0, fmoList.Count);

			// Creates a record with default field values; the returned object is not needed in
			// this test.
			CreateFamilyMember(patient.PatientId);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			// The patient started with zero relations, so any count other than one means Create
			// did not add exactly one record.
			Assert.AreEqual(1, fmoList.Count);
		}

		[Test]
		public void CoNameDefault()
		{
			PatientObject patient = EnsurePatient();
			Assert.IsNotNull(patient);

			RemoveExistingRelations(patient);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			List<FamilyMemberObject> fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(0, fmoList.Count);

			CreateFamilyMember(patient.PatientId);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(1, fmoList.Count);

			// A record built from a fresh FamilyMemberObject must read back with CoName null.
			Assert.IsNull(fmoList[0].CoName);
		}

		[Test]
		public void CoNameInitialSet()
		{
			PatientObject patient = EnsurePatient();
			Assert.IsNotNull(patient);

			RemoveExistingRelations(patient);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			List<FamilyMemberObject> fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(0, fmoList.Count);

			// CoName is set before the helper runs; the helper only overwrites PatientId,
			// RelationId and RelationType on this same instance, so "foo" reaches Create.
			FamilyMemberObject fmo = new FamilyMemberObject();
			fmo.CoName = "foo";

			CreateFamilyMember(fmo, patient.PatientId);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(1, fmoList.Count);

			fmo = fmoList[0];
			// The value set before Create must survive the cache clear and the re-read.
			Assert.AreEqual("foo", fmo.CoName);
		}

		[Test]
		public void CoNameModify()
		{
			PatientObject patient = EnsurePatient();
			Assert.IsNotNull(patient);

			RemoveExistingRelations(patient);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			List<FamilyMemberObject> fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(0, fmoList.Count);

			FamilyMemberObject fmo = CreateFamilyMember(patient.PatientId);
			Assert.IsNotNull(fmo);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(1, fmoList.Count);

			fmo = fmoList[0];
			Assert.AreEqual(null, fmo.CoName);

			// The record read back, not the instance passed to Create, is modified and passed to
			// Update.
			fmo.CoName = "foo";
			DataManagerFactory.FamilyMemberDataManager.Update(fmo);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(1, fmoList.Count);

			fmo = fmoList[0];
			Assert.AreEqual("foo", fmo.CoName);
		}

		[Test]
		public void AddressProtectionDefault()
		{
			PatientObject patient = EnsurePatient();
			Assert.IsNotNull(patient);

			RemoveExistingRelations(patient);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			List<FamilyMemberObject> fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(0, fmoList.Count);

			CreateFamilyMember(patient.PatientId);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(1, fmoList.Count);

			// A record created from a blank object reads back with AddressProtection false.
			Assert.IsFalse(fmoList[0].AddressProtection);
		}

		[Test]
		public void AddressProtectionInitialSet()
		{
			PatientObject patient = EnsurePatient();
			Assert.IsNotNull(patient);

			RemoveExistingRelations(patient);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			List<FamilyMemberObject> fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(0, fmoList.Count);

			FamilyMemberObject fmo = new FamilyMemberObject();
			fmo.AddressProtection = true;

			CreateFamilyMember(fmo, patient.PatientId);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(1, fmoList.Count);

			Assert.IsTrue(fmoList[0].AddressProtection);
		}

		[Test]
		public void AddressProtectionModify()
		{
			PatientObject patient = EnsurePatient();
			Assert.IsNotNull(patient);

			RemoveExistingRelations(patient);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			List<FamilyMemberObject> fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(0, fmoList.Count);

			FamilyMemberObject fmo = CreateFamilyMember(patient.PatientId);
			Assert.IsNotNull(fmo);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(1, fmoList.Count);

			fmo = fmoList[0];
			Assert.AreEqual(null, fmo.CoName);

			// As in the CoName test, the fetched record is changed and saved with Update, then
			// checked after another cache clear and read.
			fmo.AddressProtection = true;
			DataManagerFactory.FamilyMemberDataManager.Update(fmo);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(1, fmoList.Count);

			fmo = fmoList[0];
			Assert.IsTrue(fmo.AddressProtection);
		}

		[Test]
		public void CivStatusModifyToValue()
		{
			PatientObject patient = EnsurePatient();
			Assert.IsNotNull(patient);

			RemoveExistingRelations(patient);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			List<FamilyMemberObject> fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(0, fmoList.Count);

			FamilyMemberObject fmo = CreateFamilyMember(patient.PatientId);
			Assert.IsNotNull(fmo);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(1, fmoList.Count);

			fmo = fmoList[0];
			// CivStatus is nullable: a freshly created record reads back null before it is set.
			Assert.AreEqual(null, fmo.CivStatus);

			fmo.CivStatus = 8;
			DataManagerFactory.FamilyMemberDataManager.Update(fmo);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(1, fmoList.Count);

			fmo = fmoList[0];
			// AreEqual compares the boxed int 8 with the boxed nullable value, which is equal when
			// the stored value is 8.
			Assert.AreEqual(8, fmo.CivStatus);
		}

		[Test]
		public void CivStatusModifyToNull()
		{
			PatientObject patient = EnsurePatient();
			Assert.IsNotNull(patient);

			RemoveExistingRelations(patient);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			List<FamilyMemberObject> fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(0, fmoList.Count);

			FamilyMemberObject fmo = CreateFamilyMember(patient.PatientId);
			Assert.IsNotNull(fmo);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(1, fmoList.Count);

			fmo = fmoList[0];
			Assert.AreEqual(null, fmo.CivStatus);

			fmo.CivStatus = 8;
			DataManagerFactory.FamilyMemberDataManager.Update(fmo);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(1, fmoList.Count);

			fmo = fmoList[0];
			Assert.AreEqual(8, fmo.CivStatus);

			// Traced through this test, CivStatus goes null after Create, 8 after the first
			// Update, and back to null after this second Update, each value confirmed by a fresh
			// read.
			fmo.CivStatus = null;
			DataManagerFactory.FamilyMemberDataManager.Update(fmo);

			DataManagerFactory.FamilyMemberDataManager.UnitTestClearCache();
			DataManagerFactory.PatientDataManager.UnitTestClearCache();

			fmoList = new List<FamilyMemberObject>(
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId));

			Assert.AreEqual(1, fmoList.Count);

			fmo = fmoList[0];
			Assert.IsNull(fmo.CivStatus);
		}
		#endregion

		#region Help methods
		/// <summary>
		/// Starts from a blank FamilyMemberObject, so every field the other overload does not set
		/// keeps its constructor default; the default-value tests depend on this.
		/// </summary>
		private FamilyMemberObject CreateFamilyMember(int patientId)
		{
			FamilyMemberObject fmo = new FamilyMemberObject();
			return CreateFamilyMember(fmo, patientId);
		}

		/// <summary>
		/// Overwrites PatientId, RelationId and RelationType on the given object, leaves its other
		/// fields as the caller set them, passes it to Create and returns the same instance. Every
		/// record the tests create therefore shares the same relation id and relation type.
		/// </summary>
		private FamilyMemberObject CreateFamilyMember(FamilyMemberObject fmo, int patientId)
		{
			fmo.PatientId = patientId;
			fmo.RelationId = "1234567890";
			fmo.RelationType = 1;

			DataManagerFactory.FamilyMemberDataManager.Create(fmo);

			return fmo;
		}

		/// <summary>
		/// Deletes each family member record found for the patient with one Remove call per record;
		/// with no records it only logs a count of zero.
		/// </summary>
		private void RemoveExistingRelations(PatientObject patient)
		{
			log.DebugFormat("Removing all relations for patient {0}", patient.PatientId);

			IEnumerable<FamilyMemberObject> fmoIEnumerable =
				DataManagerFactory.FamilyMemberDataManager.FindPatientFamilyMembers(
					patient.PatientId);

			// The enumerable is copied to a list only to count it for the log; the loop below
			// enumerates fmoIEnumerable a second time.
			log.DebugFormat("Found {0} relations for patient {1}",
				new List<FamilyMemberObject>(fmoIEnumerable).Count, patient.PatientId);

			foreach (FamilyMemberObject fmo in fmoIEnumerable)
			{
				DataManagerFactory.FamilyMemberDataManager.Remove(fmo);
			}
		}

		private void RemoveExistingRelations()
		{
			// Finds every patient whose "firstName" field equals CONST_FIRSTNAME and clears each
			// one's relations; with no matching patient nothing is removed.
			PatientObject[] patientList = DataManagerFactory.PatientDataManager.GetDataList(
				new SingleFieldFilter(
					"firstName", CONST_FIRSTNAME)).ToArray<PatientObject>();

			foreach (PatientObject patient in patientList)
			{
				RemoveExistingRelations(patient);
			}
		}
		#endregion

		/// <summary>
		/// Runs once after all tests in the fixture, whether they passed or failed, so records left
		/// by the last test are removed.
		/// </summary>
		[OneTimeTearDown]
		public void CleanUp()
		{
			log.Debug("***doing the clean up***");
			RemoveExistingRelations();
		}
	}
}
