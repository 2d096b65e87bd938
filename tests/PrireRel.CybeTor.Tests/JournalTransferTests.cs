/*
 * Round-trips clinical journal data between two freshly created patients through
 * TransferDataManager. Each test imports hand-built lists for the first patient and exports that
 * journal. It then sets only the PatientID of the export to the second patient, imports it, and
 * exports the second patient's journal. The assertions check that values survive and that records
 * still point at each other. They compare IDs in the final export with one another, not with the
 * input numbers. Every call reaches the server, so the SetUp login must run first.
 */
using System;
using System.Collections;
using NUnit.Framework;
using PrireRel.CybeTor.Journal.DL.Transfer.DataObjects;
using PrireRel.CybeTor.Journal.Transfer.DL;
using PrireRel.CybeTor.Journal.Transfer.DL.DataObjects;
using PrireRel.CybeTor.Patient.DL;
using PrireRel.Framework;

namespace PrireRel.CybeTor.Tests
{
    /// <summary>
    /// The journal transfer (B0010) through the data layer against the application-server stand-in
    /// (stubs/AppServer, started as for the other server tests; APPSERVER_URL names another address).
    /// </summary>
    [TestFixture]
    public class JournalTransferTests
    {
        /// <summary>
        /// Runs before every test, so each test, including NewPatient, works with a logged-in user
        /// and configured data managers.
        /// </summary>
        [SetUp]
        public void LogIn()
        {
            ServerLogin.LogIn();
        }

        /// <summary>
        /// Random.Next has an exclusive upper bound, so it yields a nine-digit number from
        /// 100000000 to 999999998, and the appended "0" makes ten digits: 123456789 becomes
        /// "1234567890". Duplicates are not checked for.
        /// </summary>
        private static string NewPatient()
        {
            PatientObject patient = new PatientObject();
            patient.PatientId = 0;
            patient.Cpr = new Random().Next(100000000, 999999999).ToString() + "0";
            patient.Firstname = "Test";
            new PatientDataManager().Create(patient);
            // The CPR string is returned, not PatientId, because the transfer objects identify a
            // patient by it.
            return patient.Cpr;
        }

        /// <summary>
        /// A diagnose imported into one patient's journal is exported with its code, tooth, status
        /// and note, and that export imported into another patient's journal exports the same.
        /// </summary>
        [Test]
        public void AnExportedJournalImportedIntoAnotherPatientHoldsItsEntries()
        {
            // Two patients, so the second import lands in a journal this test has not imported
            // into before.
            string from = NewPatient(), to = NewPatient();
            TransferDataManager transfer = new TransferDataManager();
            JournalTransferDataObject entry = new JournalTransferDataObject();
            entry.PatientID = from;
            // The IDs link the records: the status's GEpjID 7 refers to this diagnose 7, and the
            // status and the note share KontekstID 5.
            entry.DiagnoseList = new ArrayList { new DiagnoseDataObject { DiagnoseID = 7, Art = 3 } };
            entry.TilstandSpecList = new ArrayList { new TilstandSpecDataObject { TilstandSpecID = 3, Benaevnelse = "DK005Q", Lokalisation = 295 } };
            entry.DiagnoseStatusList = new ArrayList { new DiagnoseStatusDataObject { KontekstID = 5, GEpjID = 7, Art = "TMTABA01", Dokumenteret = "2020-01-02 10:00:00.000", DokumenteretAf = "1" } };
            entry.DiagnostikNotatList = new ArrayList { new DiagnostikNotatDataObject { DiagnostikNotatID = 5, KontekstID = 5, Beskrivelse = "kontrol" } };
            transfer.Import(entry);

            // A transfer object with only PatientID set selects which journal Export returns.
            JournalTransferDataObject exported = transfer.Export(new JournalTransferDataObject { PatientID = from });
            // Changing PatientID alone retargets every exported list to the second patient.
            exported.PatientID = to;
            transfer.Import(exported);

            // The second patient's export is what gets checked, so the assertions see what the
            // second import stored.
            JournalTransferDataObject imported = transfer.Export(new JournalTransferDataObject { PatientID = to });
            TilstandSpecDataObject spec = (TilstandSpecDataObject)imported.TilstandSpecList[0];
            Assert.AreEqual("DK005Q", spec.Benaevnelse);
            Assert.AreEqual(295, spec.Lokalisation);
            DiagnoseStatusDataObject status = (DiagnoseStatusDataObject)imported.DiagnoseStatusList[0];
            // Compared against the exported diagnose's ID rather than the literal 7, so it holds
            // whatever ID the diagnose ends up with.
            Assert.AreEqual(((DiagnoseDataObject)imported.DiagnoseList[0]).DiagnoseID, status.GEpjID);
            // The timestamp is compared as the exact string given on input.
            Assert.AreEqual("2020-01-02 10:00:00.000", status.Dokumenteret);
            Assert.AreEqual("kontrol", ((DiagnostikNotatDataObject)imported.DiagnostikNotatList[0]).Beskrivelse);
        }

        /// <summary>
        /// A schema (a result of an intervention, its part holding a value, and its status) and a
        /// SCOR registration go with the exported journal into another patient's journal.
        /// </summary>
        [Test]
        public void AnExportedJournalImportedIntoAnotherPatientHoldsItsSchemas()
        {
            string from = NewPatient(), to = NewPatient();
            TransferDataManager transfer = new TransferDataManager();
            JournalTransferDataObject entry = new JournalTransferDataObject { PatientID = from };
            entry.InterventionList = new ArrayList { new InterventionDataObject { InterventionID = 8, Art = 8 } };
            entry.AktivitetSpecList = new ArrayList { new AktivitetSpecDataObject { AktivitetsSpecID = 8, Benaevnelse = "BEAO00", Lokalisation = 295 } };
            // Result 9 is the top-level result of intervention 8. Result 10 is its part, pointing
            // back to 9 through both UdgoerDelResultatAf and TopLevelResultatID.
            entry.InterventionsresultatList = new ArrayList { new InterventionsresultatDataObject { InterventionsresultatID = 9, InterventionID = 8, ResType = "TMTDC" },
                new InterventionsresultatDataObject { InterventionsresultatID = 10, ResType = "TMTZZ001", UdgoerDelResultatAf = 9, TopLevelResultatID = 9 } };
            // The value element hangs on the part (result 10), not on the top-level result.
            entry.RInfoElementList = new ArrayList { new RInfoElementDataObject { GEpjInfoID = 11, InterventionsresultatID = 10, Mening = "TMTDCA050", Vaerdi = "12", ErContainer = 0 } };
            // The status points at the top-level result 9 through GEpjID.
            entry.ResultatStatusList = new ArrayList { new ResultatStatusDataObject { KontekstID = 12, GEpjID = 9, Art = "TMTAB01", DokumenteretAf = "1" } };
            entry.SCORRegistration = new ArrayList { new SCORRegistrationDataObject { RegID = 1, SCORText = "TAF+16'" } };
            transfer.Import(entry);

            JournalTransferDataObject exported = transfer.Export(new JournalTransferDataObject { PatientID = from });
            exported.PatientID = to;
            transfer.Import(exported);

            JournalTransferDataObject imported = transfer.Export(new JournalTransferDataObject { PatientID = to });
            // This relies on the export keeping the input order: index 0 is the top-level result
            // and index 1 is its part.
            InterventionsresultatDataObject schema = (InterventionsresultatDataObject)imported.InterventionsresultatList[0], part = (InterventionsresultatDataObject)imported.InterventionsresultatList[1];
            Assert.AreEqual(((InterventionDataObject)imported.InterventionList[0]).InterventionID, schema.InterventionID);
            Assert.AreEqual("TMTDC", schema.ResType);
            // Checks the parent link after re-import, not a fixed ID.
            Assert.AreEqual(schema.InterventionsresultatID, part.UdgoerDelResultatAf);
            RInfoElementDataObject value = (RInfoElementDataObject)imported.RInfoElementList[0];
            Assert.AreEqual(part.InterventionsresultatID, value.InterventionsresultatID);
            Assert.AreEqual("12", value.Vaerdi);
            // The status must still point at the re-imported top-level result.
            Assert.AreEqual(schema.InterventionsresultatID, ((ResultatStatusDataObject)imported.ResultatStatusList[0]).GEpjID);
            Assert.AreEqual("TAF+16'", ((SCORRegistrationDataObject)imported.SCORRegistration[0]).SCORText);
        }
    }
}
