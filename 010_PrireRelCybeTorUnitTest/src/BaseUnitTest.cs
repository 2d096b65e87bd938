/*
 * Shared NUnit base fixture for tests that run against a live server. The one-time setup builds
 * the global configuration objects, reads the URL and credentials from the app config, logs in,
 * loads the UIP modules and logs the test UI manager in, and derived fixtures then launch UIPs
 * through that manager. Helper methods find or create fixture data (dentists, patients, zips,
 * counties and a pair of clinics) and cache some of it in fields: static fields for clinics and
 * per-instance fields for zip and county. Cleanup helpers delete clinics together with the chairs,
 * booking types, dentist links, phrase categories and phrases that refer to them, and the one-time
 * teardown deletes patients created with the test first name.
 */
using System;
using System.Collections.Generic;
using System.IO;
using log4net;
using log4net.Appender;
using log4net.Config;
using log4net.Core;
using log4net.Layout;
using NUnit.Framework;
using PrireRel.CybeTor.Data;
using Process = System.Diagnostics.Process;

namespace PrireRel.CybeTor.UnitTest
{
    using Data = PrireRel.Data;
    using General = PrireRel.General;

    /// <summary>
    /// Marked ONLINE because the one-time setup logs in to the server named in the app config;
    /// derived fixtures inherit both that setup and the teardown.
    /// </summary>
    [TestFixture]
    [Category("ONLINE")]
    public class BaseUnitTest
    {
        /// <summary>
        /// Adds a console appender only when the process name contains JetBrains, so console output
        /// appears under that runner; under any other host this method configures nothing.
        /// </summary>
        public static void InitConsoleLogging(Level Threshold)
        {
            if (Process.GetCurrentProcess().ProcessName.Contains("JetBrains"))
            {
                ConsoleAppender appender = new ConsoleAppender();
                appender.Layout = new PatternLayout("%date [%thread] %-5level %logger - %message%newline ");
                appender.Name = "ConsoleAppender";
                appender.Threshold = Level.Debug;
                // ActivateOptions is called after Layout, Name and Threshold are set, because
                // log4net appenders apply their options at that call; BasicConfigurator then
                // attaches the appender to the root logger.
                appender.ActivateOptions();
                BasicConfigurator.Configure(appender);
            }
        }

        public static void InitConsoleLogging()
        {
            InitConsoleLogging(Level.Debug);
        }

        [SetUp]
        public void InitTest()
        {
            Log.Info("22222222");
        }

        /// <summary>
        /// Runs once per fixture before any test, and the order of steps matters. The Statics
        /// config objects must exist before the server config is read back from them. The user must
        /// be logged in before TestEnv_LogIn, which throws an ApplicationException when TMCUser is
        /// not authenticated. The data manager factory is set up here, before tests call the
        /// helpers below that go through DataManagerFactory.
        /// </summary>
        [OneTimeSetUp]
        public void Init()
        {
            Log.Info("111111111");
            InitConsoleLogging();

            PrireRel.Configuration.Statics.TMCGeneralConfig = new Config.GeneralConfig();
            PrireRel.Configuration.Statics.TMCJournalConfig = new Config.JournalConfig();
            PrireRel.Configuration.Statics.TMCPrinterConfig = new Config.PrinterConfig();
            PrireRel.Configuration.Statics.TMCServerConfig = new Config.ServerConfig();
            PrireRel.Configuration.Statics.RenmenoCareApiConfig = new ConfigurationManager();


            // READ APP CONFIG
            Log.Info("-------- READING THE APP CONFIG FILE ------------");
            // AppSettingsReader.GetValue throws when a key is missing from appSettings, so URL,
            // USERNAME and PASSWORD must all be present in the test project's config file.
            System.Configuration.AppSettingsReader settingsReader = new System.Configuration.AppSettingsReader();
            string URL = (string)settingsReader.GetValue("URL", typeof(String));
            string username = (string)settingsReader.GetValue("USERNAME", typeof(String));
            string password = (string)settingsReader.GetValue("PASSWORD", typeof(String));

            // The URL from the app config is written into the server config object that was
            // installed in Statics a few lines above.
            PrireRel.Configuration.IServerConfig testConfig = PrireRel.Configuration.Statics.TMCServerConfig;
            testConfig.ServerURL = URL;

            Log.Info("Server url : " + testConfig.ServerURL);

            PrireRel.Framework.Statics.TMCUser = new PrireRel.Framework.User();
            PrireRel.Framework.Statics.TMCUser.Login(username, password);

            Log.Info("Loading uip's...");
            Framework.UtilityFunctions.InitUIPModules();
            Log.Info("Done loading uip's...");
            Framework.UtilityFunctions.SetupDataManagerFactory(true);
            // The manager is held per fixture instance. initializeApplication loads the module
            // assemblies, and TestEnv_LogIn builds the logged-on profile from the user
            // authenticated above.
            _uipManager = new TestEnvUIPManager();
            _uipManager.initializeApplication();
            _uipManager.TestEnv_LogIn();
        }

        /// <summary>
        /// Gives the launch a new, unparented Panel as its viewport before handing the args to the
        /// manager.
        /// </summary>
        public Framework.IUIProcess LaunchUIPIntoViewPort(PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs args)
        {
            PrireRel.Controls.Panel pan = new PrireRel.Controls.Panel();
            args.ViewPort = pan;
            return _uipManager.TestEnv_LaunchUIP(args);
        }

        /// <summary>
        /// Launches with whatever ViewPort the caller already put in args; nothing is assigned
        /// here.
        /// </summary>
        public Framework.IUIProcess LaunchUIPIntoWrapper(PrireRel.CybeTor.Framework.LaunchFunctionEventAgrs args)
        {
            return _uipManager.TestEnv_LaunchUIP(args);
        }

        /// <summary>
        /// Delegates to the manager, which rebuilds the profile from Statics.TMCUser.
        /// </summary>
        public bool TestEnv_LogIn(PrireRel.CybeTor.Framework.enumUserRoles roles)
        {
            return _uipManager.TestEnv_LogIn();
        }

        public static string AssemblyDirectory
        {
            get
            {
                UriBuilder uri = new UriBuilder(System.Reflection.Assembly.GetExecutingAssembly().CodeBase);
                return Path.GetDirectoryName(Uri.UnescapeDataString(uri.Path));
            }
        }

        public General.DentistObject FindDentist()
        {
            return FindDentist(0);
        }

        /// <summary>
        /// Takes the dentist at position idx in the unfiltered dentist list. The assert only
        /// guarantees at least one entry, so an idx at or past the count throws from the ArrayList
        /// indexer instead of failing an assertion.
        /// </summary>
        public General.DentistObject FindDentist(int idx)
        {
            Data.DataList list = DataManagerFactory.DentistDataManager.GetDataList();
            Assert.IsTrue(list.Count > 0);
            General.DentistObject obj = (General.DentistObject)list.ToArrayList()[idx];
            Assert.IsNotNull(obj);

            return obj;
        }

        /// <summary>
        /// Deletes every patient whose first name is CONST_FIRSTNAME and asserts that each Remove
        /// returns non-null. It then queries again and requires zero matches, so a delete that
        /// reports success but leaves the row behind fails the teardown.
        /// </summary>
        private void removeExistingPatients()
        {
            Log.Debug("removing all patients used in unittest");
            Data.DataList patients = DataManagerFactory.PatientDataManager.GetDataList(new Data.Filters.SingleFieldFilter("firstName", CONST_FIRSTNAME));
            Log.Debug("found " + patients.Count + " patients for deletion");
            foreach (Patient.DL.PatientObject pat in patients.ToArrayList())
            {
                Log.Debug("deleting a patient");
                Assert.IsNotNull(DataManagerFactory.PatientDataManager.
                    Remove(pat));
            }

            // test removal
            patients = DataManagerFactory.PatientDataManager.GetDataList(new Data.Filters.SingleFieldFilter("firstName", CONST_FIRSTNAME));
            Log.Debug("found " + patients.Count + " patients after deletion. MUST BE 0");
            Assert.AreEqual(0, patients.Count);
        }

        /// <summary>
        /// Returns the first patient with the test first name and fails the test when none exists,
        /// so CreatePatient must have run earlier against the same server.
        /// </summary>
        private Patient.DL.PatientObject findPatient()
        {
            Data.DataList list = DataManagerFactory.PatientDataManager.GetDataList(new Data.Filters.SingleFieldFilter("firstName", CONST_FIRSTNAME));
            Assert.IsTrue(list.Count > 0);
            return (Patient.DL.PatientObject)list.First;
        }

        /// <summary>
        /// Uses CONST_FIRSTNAME, the name removeExistingPatients filters on, so patients made here
        /// are deleted in the one-time teardown. Returns the object that Create hands back, not the
        /// local instance.
        /// </summary>
        protected Patient.DL.PatientObject CreatePatient()
        {
            Patient.DL.PatientObject patient = new Patient.DL.PatientObject();
            patient.Firstname = CONST_FIRSTNAME;
            patient.Cpr = "0506739999";
            patient.Zip1 = 2300;
            patient.ManualEditingAllowed = true;
            patient.HasDigitalPost = false;
            patient.HasNemSMS = false;
            Data.DataObject obj = DataManagerFactory.PatientDataManager.Create(patient);
            Assert.IsNotNull(obj);
            return (Patient.DL.PatientObject)obj;
        }

        /// <summary>
        /// One-time teardown. It removes only patients with CONST_FIRSTNAME; clinics, zips,
        /// counties and EnsurePatient's patients are left in place.
        /// </summary>
        [OneTimeTearDown]
        public void done()
        {
            Log.Debug("***doing the clean up in base unit test***");
            removeExistingPatients();
        }

        /// <summary>
        /// Returns the cached clinic when clinicObject is set; only that field is checked, not
        /// clinicObject2. Otherwise it expects exactly two clinics named UNITTEST. Any other count,
        /// including zero or three, deletes every UNITTEST clinic with its dependants and creates
        /// UT1 and UT2 afresh. Both asserts at the end require that both cache fields were filled.
        /// </summary>
        internal General.ClinicObject EnsureClinicPresence()
        {
            if (clinicObject != null)
                return clinicObject;

            Data.DataList clinics = DataManagerFactory.ClinicDataManager.GetDataList(new Data.Filters.SingleFieldFilter("name", CONST_UNITTEST_LIVE_DENTIST_NAME));
            if (clinics.Count != 2)
            {
                RemoveUnitTestClinics();
                var toCreate1 = new General.ClinicObject();
                toCreate1.Name = CONST_UNITTEST_LIVE_DENTIST_NAME;
                toCreate1.ShortName = "UT1";
                toCreate1.IsOrtho = false;
                toCreate1.IsDental = false;
                toCreate1.IsPrimary = true;
                toCreate1.Zip = EnsureZipPresence().ZipId;
                toCreate1.CountyCode = EnsureCountyPresence().CountyId;
                toCreate1.Type = 1;
                // FindUnusedClinicId runs again for the second clinic after the first Create. If
                // clinic ids reach 41 and UT1 was stored as 42, UT2 gets 43.
                toCreate1.ClinicId = FindUnusedClinicId();
                toCreate1.IsActive = true;
                toCreate1.DepartmentJournal = "GEPJ";

                clinicObject = (General.ClinicObject)DataManagerFactory.ClinicDataManager.Create(toCreate1);

                var toCreate2 = new General.ClinicObject();
                toCreate2.Name = CONST_UNITTEST_LIVE_DENTIST_NAME;
                toCreate2.ShortName = "UT2";
                toCreate2.IsOrtho = false;
                toCreate2.IsDental = false;
                toCreate2.IsPrimary = true;
                toCreate2.Zip = EnsureZipPresence().ZipId;
                toCreate2.CountyCode = EnsureCountyPresence().CountyId;
                toCreate2.Type = 1;
                toCreate2.ClinicId = FindUnusedClinicId();
                toCreate2.IsActive = true;
                toCreate2.DepartmentJournal = "GEPJ";

                clinicObject2 = (General.ClinicObject)DataManagerFactory.ClinicDataManager.Create(toCreate2);
            }
            else
            {
                // Exactly two UNITTEST clinics exist on this path. They are told apart by
                // ShortName, so if either is not UT1 or UT2, its field stays null and the asserts
                // below fail.
                foreach (General.ClinicObject item in clinics)
                {
                    if (item.ShortName == "UT1")
                    {
                        clinicObject = item;
                    }
                    else if (item.ShortName == "UT2")
                    {
                        clinicObject2 = item;
                    }
                }
            }
            Assert.IsNotNull(clinicObject, "Unable to resolve clinic for unittest.");
            Assert.IsNotNull(clinicObject2, "Unable to resolve clinic2 for unittest.");
            return clinicObject;
        }

        /// <summary>
        /// Cached per fixture instance. It takes the first zip of any kind when the table has rows.
        /// Only when the table is empty does it look for, or create, a zip with City UNITTEST and
        /// ZipId 0.
        /// </summary>
        internal General.ZipObject EnsureZipPresence()
        {
            if (zipObject != null)
                return zipObject;

            Data.DataList zips = DataManagerFactory.ZipDataManager.GetDataList();
            if (zips.Count > 0)
            {
                zipObject = (General.ZipObject)zips.First;
            }
            else
            {
                zips = DataManagerFactory.ZipDataManager.GetDataList(new Data.Filters.SingleFieldFilter("City", CONST_UNITTEST_LIVE_DENTIST_NAME));
                if (zips.Count == 0)
                {
                    var toCreate1 = new General.ZipObject();
                    toCreate1.City = CONST_UNITTEST_LIVE_DENTIST_NAME;
                    toCreate1.ZipId = 0;

                    zipObject = (General.ZipObject)DataManagerFactory.ZipDataManager.Create(toCreate1);
                }
                else
                {
                    zipObject = (General.ZipObject)zips.First;
                }
            }
            Assert.IsNotNull(zipObject, "Unable to find any zip object for unittest.");
            return zipObject;
        }

        /// <summary>
        /// Same pattern as EnsureZipPresence: the first existing county wins. Otherwise a county
        /// named UNITTEST is looked up, or one is created with City UNITTEST and CountyId 0.
        /// </summary>
        internal General.CountyObject EnsureCountyPresence()
        {
            if (countyObject != null)
                return countyObject;

            Data.DataList counties = DataManagerFactory.CountyDataManager.GetDataList();
            if (counties.Count > 0)
            {
                countyObject = (General.CountyObject)counties.First;
            }
            else
            {
                counties = DataManagerFactory.CountyDataManager.GetDataList(new Data.Filters.SingleFieldFilter("name", CONST_UNITTEST_LIVE_DENTIST_NAME));
                if (counties.Count == 0)
                {
                    var toCreate1 = new General.CountyObject();
                    toCreate1.City = CONST_UNITTEST_LIVE_DENTIST_NAME;
                    toCreate1.CountyId = 0;
                    countyObject = (General.CountyObject)DataManagerFactory.CountyDataManager.Create(toCreate1);
                }
                else
                {
                    countyObject = (General.CountyObject)counties.First;
                }
            }
            Assert.IsNotNull(countyObject, "Unable to find any county object for unittest.");
            return countyObject;
        }

        /// <summary>
        /// Searches database for unittest patent and creates a new patient if none is found.
        /// </summary>
        protected Patient.DL.PatientObject EnsurePatient()
        {
            // Matches on the UNITTEST first name, not CONST_FIRSTNAME, and reuses the first match.
            // Patients created here are therefore not among those the one-time teardown removes.
            Data.DataList patients = DataManagerFactory.PatientDataManager.GetDataList(new Data.Filters.SingleFieldFilter("firstName", CONST_UNITTEST_LIVE_DENTIST_NAME));
            if (patients.Count > 0)
                return (Patient.DL.PatientObject)patients.First;

            Patient.DL.PatientObject patient = new Patient.DL.PatientObject();
            patient.Firstname = CONST_UNITTEST_LIVE_DENTIST_NAME;
            patient.Lastname = CONST_UNITTEST_LIVE_DENTIST_NAME;
            // Fields are set through SetItem using their storage names; zip1 takes the id of the
            // cached or newly created zip.
            patient.SetItem("cpr", "123");
            patient.SetItem("isArchived", false);
            patient.SetItem("zip1", EnsureZipPresence().ZipId);
            patient.SetItem("isDKALMailSubscriber", true);
            patient.SetItem("isDKALSMSSubscriber", true);
            patient.SetItem("manuelEditingAllowed", true);

            patient = (Patient.DL.PatientObject)DataManagerFactory.PatientDataManager.Create(patient);
            Assert.IsNotNull(patient);

            return patient;
        }

        /// <summary>
        /// Get an id one above the highest id in the clinic database
        /// </summary>
        private static int FindUnusedClinicId()
        {
            // Scans every clinic, not only the unittest ones. With clinic ids 3, 7 and 41 the
            // result is 42, and with no clinics it is 1.
            var clinics = DataManagerFactory.ClinicDataManager.GetDataList();
            int maxId = 0;
            foreach (General.ClinicObject item in clinics)
            {
                if (item.ClinicId > maxId)
                    maxId = item.ClinicId;
            }
            return maxId + 1;
        }


        /// <summary>
        /// Deletes dependants before the records they refer to, in this order: booking types, then
        /// chairs, then dentist links, then phrases, then phrase categories, and the clinic last.
        /// Chair, booking type and phrase lists are copied with ToArray before any Remove runs.
        /// </summary>
        private static void RemoveUnitTestClinic(General.ClinicObject clinic)
        {
            Log.Debug("removing clinic");

            // remove chairs
            foreach (General.ChairObject ch in DataManagerFactory.ChairDataManager.GetDataList().ToArray())
            {
                // Booking types whose default chair is this chair are removed before the chair
                // itself. The static chairObject cache is cleared when it holds the chair being
                // deleted.
                if (ch.ClinicId == clinic.ClinicId)
                {
                    // remove bookingtypes with chair
                    foreach (General.BookingTypeObject bookTypeDef in DataManagerFactory.BookingTypeDataManager.GetDataList().ToArray())
                    {
                        if (bookTypeDef.DefaultChairId == ch.ChairId)
                        {
                            DataManagerFactory.BookingTypeDataManager.Remove(bookTypeDef);
                        }
                    }
                    if (chairObject != null && chairObject.ChairId == ch.ChairId)
                    {
                        chairObject = null;
                    }

                    DataManagerFactory.ChairDataManager.Remove(ch);
                }
            }

            // remove dentist cliniclinks
            foreach (General.DentistObject dent in DataManagerFactory.DentistDataManager.GetDataList())
            {
                // Only the links between this dentist and this clinic are removed. Each matching
                // link is sent as its own holder, carrying the dentist id and link type, through
                // the DentistManager-specific RemoveDentistClinicRelation; the dentist record
                // itself stays.
                if (dent.IsConnectedToClinic(clinic))
                {
                    General.DentistClinicRelationHolder relation = new General.DentistClinicRelationHolder();
                    foreach (General.DentistClinicRelationObject link in dent.DentistClinicRelations)
                    {
                        if (link.ClinicId == clinic.ClinicId && link.DentistId== dent.DentistId)
                        {

                            General.DentistClinicRelationHolder holder = new General.DentistClinicRelationHolder();
                            holder.ClinicId = clinic.ClinicId;
                            
                            holder.DentistClinicRelationItems.Add(new General.DentistClinicRelationItem(dent.DentistId, link.Type));

                            ((General.DentistManager) DataManagerFactory.DentistDataManager).RemoveDentistClinicRelation(holder);
                                

                        }
                    }




                }
            }


            // remove phrase categories
            foreach (General.PhraseCategoryObject pc in DataManagerFactory.PhraseCategoryDataManager.GetDataList().ToArray())
            {
                // Phrases in a category that belongs to this clinic are removed first, then the
                // category.
                if (pc.ClinicId == clinic.ClinicId)
                {
                    // remove phrases with pharse cat def
                    foreach (General.PhraseObject ph in DataManagerFactory.PhraseDataManager.GetDataList().ToArray())
                    {
                        if (ph.PhraseCategoryId == pc.PhraseCategoryId)
                        {
                            DataManagerFactory.PhraseDataManager.Remove(ph);
                        }
                    }

                    DataManagerFactory.PhraseCategoryDataManager.Remove(pc);
                }
            }

            Log.DebugFormat("removing clinic with name {0} and id {1}.", clinic.Name, clinic.ClinicId);
            // Clears whichever static clinic cache points at the clinic being removed, so that
            // EnsureClinicPresence looks up or recreates it instead of returning a deleted object.
            if (clinicObject != null && clinicObject.ClinicId==clinic.ClinicId)
            {
                clinicObject = null;
            }
            if (clinicObject2 != null && clinicObject2.ClinicId == clinic.ClinicId)
            {
                clinicObject2 = null;
            }
            DataManagerFactory.ClinicDataManager.Remove(clinic);
        }

        /// <summary>
        /// Removes every clinic named UNITTEST, each with its dependants; ToArray fixes the set
        /// before the first removal.
        /// </summary>
        internal static void RemoveUnitTestClinics()
        {
            Log.Debug("Cleaning up existing unittest clinics.");
            Data.DataList unitTestClinics = DataManagerFactory.ClinicDataManager.GetDataList(new Data.Filters.SingleFieldFilter("name", CONST_UNITTEST_LIVE_DENTIST_NAME));
            Log.DebugFormat("Found {0} unittest clinics for cleanup", unitTestClinics.Count);
            if (unitTestClinics.Count > 0)
            {
                foreach (General.ClinicObject item in unitTestClinics.ToArray())
                {
                    RemoveUnitTestClinic(item);
                }
            }
        }

        /// <summary>
        /// Removes every dentist named UNITTEST, then queries again and asserts that none remain.
        /// </summary>
        private static void RemoveUnitTestDentists()
        {
            Log.Debug("Cleaning up existing unittest dentists.");
            Data.DataList dentists = DataManagerFactory.DentistDataManager.GetDataList(new Data.Filters.SingleFieldFilter("name", CONST_UNITTEST_LIVE_DENTIST_NAME));
            Log.DebugFormat("Found {0} unittest dentists for cleanup", dentists.Count);
            if (dentists.Count > 0)
            {
                foreach (General.DentistObject item in dentists.ToArray())
                {
                    RemoveUnitTestDentist(item);
                }
            }
            // test that dentist was deleted
            dentists = DataManagerFactory.DentistDataManager.GetDataList(new Data.Filters.SingleFieldFilter("name", CONST_UNITTEST_LIVE_DENTIST_NAME));
            Assert.AreEqual(0, dentists.Count);
        }


        /// <summary>
        /// Deletes the dentist's default booking types and every availability entry between
        /// DateTime.MinValue and DateTime.MaxValue before deleting the dentist. Bookings whose
        /// primary dentist is this one are only counted and logged.
        /// </summary>
        private static void RemoveUnitTestDentist(General.DentistObject dentist)
        {
            Data.DataList bookingTypes = DataManagerFactory.BookingTypeDataManager.GetDataList(new Data.Filters.SingleFieldFilter("defaultDentistId", dentist.DentistId));
            Log.Info("removing booking types count : " + bookingTypes.Count);
            foreach (General.BookingTypeObject book in bookingTypes.ToArray())
            {
                DataManagerFactory.BookingTypeDataManager.Remove(book);
            }
            Data.DataList avTimes = DataManagerFactory.AvailabilityDataManager.GetEntriesByDentist(dentist.DentistId, DateTime.MinValue, DateTime.MaxValue);
            Log.Info("removing availableTime count : " + avTimes.Count);
            foreach (PrireRel.Calendar.AvailabilityObject time in avTimes.ToArray())
            {
                DataManagerFactory.AvailabilityDataManager.Remove(time);
            }
            Data.DataList tim = DataManagerFactory.BookingDataManager.GetDataList(new Data.Filters.SingleFieldFilter("primaryDentistId", dentist.DentistId + ""));
            Log.Info("found bookings connected to dentist count : " + tim.Count);
            Log.Info("removing dentist with name : " + dentist.Name);
            DataManagerFactory.DentistDataManager.Remove(dentist);
            Log.Info("yyy");
        }

        #region non public variables
        /// <summary>
        /// GetCurrentMethod inside this static initializer resolves to BaseUnitTest, so the logger
        /// is named after the base class even when derived fixtures use it.
        /// </summary>
        private static ILog Log = LogManager.GetLogger(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType);
        private static String CONST_FIRSTNAME = "TMTANDunittest";
        private const string CONST_UNITTEST_LIVE_DENTIST_NAME = "UNITTEST";
        private const int CONST_UNITTEST_LIVE_DENTIST_ID_OFFSET = -123456;
        /// <summary>
        /// Clinic and chair caches are static and shared by every fixture instance in the process
        /// until RemoveUnitTestClinic clears them. zipObject and countyObject below are per
        /// instance, so each fixture resolves them again.
        /// </summary>
        private static General.ClinicObject clinicObject;
        private static General.ClinicObject clinicObject2;
        private static General.ChairObject chairObject;
        private TestEnvUIPManager _uipManager;
        private General.ZipObject zipObject;
        private General.CountyObject countyObject;

        #endregion
    }
}
