/*
 * Runs the shared data checks from DataUnitTest and DataManagerTestHelper against this code base:
 * the data object classes of the executing assembly, minus a fixed list of types, and the
 * registered DataManager instances, minus a fixed list of manager types. Manager exclusions are
 * matched with IsAssignableFrom, so subclasses of a listed manager are skipped as well. Three of
 * the excluded managers get separate tests of their own at the end, which carry NUnit's Ignore
 * attribute and are therefore reported as skipped rather than run.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using log4net;
using NUnit.Framework;
using PrireRel.Data;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.FamilyMember.DL;
using PrireRel.CybeTor.Invoice.DL;
using PrireRel.CybeTor.Journal.BM.Backend;
using PrireRel.CybeTor.Journal.BM.Backend.ServerObjects;
using PrireRel.CybeTor.MedCom.DL;
using PrireRel.UnitTest;

namespace PrireRel.CybeTor.UnitTest.Tests
{
    /// <summary>
    /// Test of the data objects and datamanagers
    /// </summary>
    [TestFixture]
    internal class Data : BaseUnitTest
    {
        /// <summary>
        /// Logger keyed on this class's type, obtained by reflection on the current method's
        /// declaring type.
        /// </summary>
        private static readonly ILog log =
            LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Test of all dataobjects in this assembly
        /// </summary>
        [Test]
        public void CheckAllCybeTorDataObjects()
        {
            log.Debug("Checking all dataobject classes in : " + Assembly.GetExecutingAssembly().FullName);

            // Types handed to the assembly scan as exceptions: the journal operation classes, the
            // journal change set, the server result object and the MedCom message header object.
            List<Type> exceptions = new List<Type>();
            exceptions.Add(typeof(AddInterventionToDiagnoseOperation));
            exceptions.Add(typeof(AddMaterialtoInterventionOperation));
            exceptions.Add(typeof(ApproveStatusOperation));
            exceptions.Add(typeof(ApproveDiagnoseStatusOperation));
            exceptions.Add(typeof(ApproveInterventionStatusOperation));
            exceptions.Add(typeof(ApproveMaterialStatusOperation));
            exceptions.Add(typeof(ApproveResultStatusOperation));
            exceptions.Add(typeof(CreateDiagnoseOperation));
            exceptions.Add(typeof(CreateInterventionOperation));
            exceptions.Add(typeof(CreateMaterialOperation));
            exceptions.Add(typeof(CreateResultOperation));
            exceptions.Add(typeof(InvalidateOperation));
            exceptions.Add(typeof(SetDiagnoseStatusOperation));
            exceptions.Add(typeof(SetInterventionStatusOperation));
            exceptions.Add(typeof(SetMaterialStatusOperation));
            exceptions.Add(typeof(SetResultStatusOperation));
            exceptions.Add(typeof(JournalChangeSet));
            exceptions.Add(typeof(ServerResultObject));
            exceptions.Add(typeof(MedComMessageHeaderObject));

            // GetExecutingAssembly returns the assembly that contains this test class, and that
            // assembly is what the scan is given.
            DataUnitTest.CheckAllDataObjectsInAssembly(Assembly.GetExecutingAssembly(), exceptions);
        }

        /// <summary>
        /// Test of all registered datamanagers
        /// </summary>
        [Test]
        public void DataManagerTestCybeTorViaFactory()
        {
            // Walks every manager in the shared registry; an entry whose runtime type is not
            // DataManager or a subclass of it is passed over without being tested.
            foreach (DataManagerBase dataManagerBase in PrireRel.Data.Statics.TMCDataManagers.Values)
            {
                if (typeof(DataManager).IsAssignableFrom(dataManagerBase.GetType()))
                {
                    DataManager dataManager = (DataManager)dataManagerBase;
                    // IsAssignableFrom also matches derived types, so a manager deriving from any
                    // listed type is skipped too. The MedCom header, MedCom message and invoice
                    // managers left out here are the ones with separate tests below.
                    if (
                        !typeof(PrireRel.Data.Drug.DrugDataManager).IsAssignableFrom(dataManager.GetType()) &&
                        !typeof(ClientPluginAccessManager).IsAssignableFrom(dataManager.GetType()) &&
                        !typeof(InvoiceDataManager).IsAssignableFrom(dataManager.GetType()) &&
                        !typeof(PrireRel.General.HistoryDataManager).IsAssignableFrom(dataManager.GetType()) &&
                        !typeof(MedComMessageHeaderDataManager).IsAssignableFrom(dataManager.GetType()) &&
                        !typeof(MedComMessageDataManager).IsAssignableFrom(dataManager.GetType()) &&
                        !typeof(PrireRel.Journal.JournalInterventionResultManager).IsAssignableFrom(dataManager.GetType()) &&
                        !typeof(PrireRel.General.DocumentStoreHistoryComputedManager).IsAssignableFrom(dataManager.GetType())
                        )
                    {
                        // Each remaining manager goes to the helper in turn; if the helper throws,
                        // the loop stops and managers later in the registry are not tested in this
                        // run.
                        DataManagerTestHelper.DataManagerTest(dataManager);
                    }
                }
            }
        }

        [Test]
        public void DataManagerTestCybeTorViaReflection()
        {

        }

        /// <summary>
        /// Test the MedComMessageHeaderDataManager
        /// </summary>
        [Test]
        [Ignore("TODO: 2012 make this work!!!")]
        public void MedComMessageHeaderDataManagerTest()
        {
            // The manager is constructed directly rather than taken from the registry, so it is
            // covered even though the factory loop excludes its type; the Ignore attribute keeps
            // NUnit from running it.
            DataManagerTestHelper.DataManagerTest(new MedComMessageHeaderDataManager());
        }

        /// <summary>
        /// Test the MedComMessageDataManager
        /// </summary>
        [Test]
        [Ignore("TODO: 2012 make this work!!!")]
        public void MedComMessageDataManagerTest()
        {
            // Constructed directly for the same reason as the header manager test above, and
            // likewise not run while Ignore is present.
            DataManagerTestHelper.DataManagerTest(new MedComMessageDataManager());
        }

        /// <summary>
        /// Test the InvoiceDataManager
        /// </summary>
        [Test]
        [Ignore("TODO: 2012 make this work!!!")]
        public void InvoiceDataManagerTest()
        {
            // The invoice manager is also excluded from the factory loop, so this direct
            // construction is its only test path here.
            DataManagerTestHelper.DataManagerTest(new InvoiceDataManager());
        }
    }
}
