using System;
using System.Collections;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using NUnit.Framework;
using PrireRel.CybeTor.DynamicSchema.BM;
using PrireRel.CybeTor.DynamicSchema.UI.View;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Framework.ContextWrappers.ToolContext;
using PrireRel.CybeTor.Journal.UI.AddDeleteMaterial;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.BM.Orto;
using PrireRel.CybeTor.Journal.BM.Trauma;
using PrireRel.CybeTor.Journal.UI.Dictionary;
using PrireRel.CybeTor.Journal.UI.Orto.OrtoSchema;
using PrireRel.CybeTor.Journal.UI.InputField;
using PrireRel.CybeTor.Journal.UI.InputField.TextProcessors;
using PrireRel.CybeTor.Journal.UI.InterventionProperties;
using PrireRel.CybeTor.Journal.UI.InterventionsView;
using PrireRel.CybeTor.Journal.UI.MaterialProperties;
using PrireRel.CybeTor.Journal.UI.MaterialsView;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Options;
using PrireRel.CybeTor.Journal.UI.SCOR;
using PrireRel.CybeTor.Journal.UI.SelectSchemaToView;
using PrireRel.CybeTor.Journal.UI.XRaySchema;
using PrireRel.CybeTor.Patient.DL;
using PrireRel.Framework;
using PrireRel.Journal.Parser.Exceptions;
using PrireRel.Journal.Parser.Model;

namespace PrireRel.CybeTor.Tests
{
    /// <summary>
    /// The journal's schemas as they are stored and read back, saved after a refusal and closed
    /// unsaved, a question named by id shown as its sentence, a phase invalidated, a dynamic schema opened read-only (M4008) offering no Gem, a phase's duration shown, a SCOR report registered (M4009), a material typed for an intervention ("Tilføj/Slet materiale", M12) and listed (M14), the term
    /// list (Begreber, M72) and a journal line's tooth; all but the first and the duration against the
    /// application-server stand-in, started as for the other server tests.
    /// </summary>
    [TestFixture]
    public class JournalSchemaTests
    {
        /// <summary>
        /// Needs no server: a chart made without an earlier chart is expected to keep its date
        /// through a DataSerializer round trip.
        /// </summary>
        [Test]
        public void APocheChartReadsBackWithItsDate()
        {
            // The cast sets the parameter type that the null is passed as.
            PatientPocheDataObject chart = PatientPocheDataObject.CreateInstance((PatientPocheDataObject)null);

            PatientPocheDataObject back = (PatientPocheDataObject)DataSerializer.Deserialize(DataSerializer.Serialize(chart));

            Assert.AreEqual(chart.Date.Value, back.Date.Value);
        }

        [Test]
        public void AMaterialTypedForAnInterventionOnAToothIsAddedToIt()
        {
            PatientObject patient = ServerLogin.LogInWithNewPatient(new PatientObject { PatientId = 0, Firstname = "Test" });
            ContinuationBusinessManager cbm = BusinessManagers.continuationBusinessManager(patient);
            cbm.Edit();
            InterventionItem filling = cbm.createInterventionItem();
            filling.SKSCode = "BEAO00";
            filling.Location = new LocationReference(295);

            // The parser config is read from the Config folder in the test directory; parsing "2
            // ml xyl" against the intervention is expected to attach exactly one material to it.
            new InterventionTextProcessor(Path.Combine(TestContext.CurrentContext.TestDirectory, "Config", "JournalParserConfig.xml"), filling).Parse(cbm, "2 ml xyl", false);

            Assert.AreEqual(1, filling.Materials.Count);
            // Ends the edit opened above without committing it.
            cbm.Cancel();
        }

        [Test]
        public void AMaterialOfAPhaseWithoutDiagnoseIsListed()
        {
            PatientObject patient = ServerLogin.LogInWithNewPatient(new PatientObject { PatientId = 0, Firstname = "Materiale" });
            ContinuationBusinessManager cbm = BusinessManagers.continuationBusinessManager(patient);
            cbm.Edit();
            InterventionItem phase = cbm.createInterventionItem();
            phase.SKSCode = "BEAO00";
            phase.Location = new LocationReference(295);
            // A line with a phase and no diagnose is added so (GenericTextProcessor.InsertPureIntervention).
            cbm.Interventions.Add(phase);
            // The material is made by the same manager and given the phase's location, and it is
            // committed with the phase before M14 lists it.
            MaterialItem xylocain = cbm.createMaterialItem();
            xylocain.SKSCode = "N01BB02";
            xylocain.Location = phase.Location;
            phase.Materials.Add(xylocain);
            cbm.Commit();
            MaterialListUIP m14 = new MaterialListUIP();

            // M14 gets the material list directly together with the patient, and it is expected to
            // show one row.
            m14.startFunction(new FunctionArguments { { "materials", new ArrayList { xylocain } }, { "patientObject", patient } });

            Assert.AreEqual(1, ((ctrlMaterialList)m14.MainControl).LV.Items.Count);
        }

        [Test]
        public void AMaterialApprovedByADentistWithoutInitialsIsListed()
        {
            PatientObject patient = ServerLogin.LogInWithNewPatient(new PatientObject { PatientId = 0, Firstname = "Materiale" });
            // A dentist with a name but no initials; the login id is built from this test's
            // patient CPR.
            PrireRel.General.DentistObject noInitials = (PrireRel.General.DentistObject)PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.Create(
                new PrireRel.CybeTor.Dentist.DL.DentistObject { Name = "Uden initialer", LoginId = "u" + patient.Cpr, IsActive = true });
            ContinuationBusinessManager cbm = BusinessManagers.continuationBusinessManager(patient);
            cbm.Edit();
            InterventionItem phase = cbm.createInterventionItem();
            phase.SKSCode = "BEAO00";
            phase.Location = new LocationReference(295);
            cbm.Interventions.Add(phase);
            MaterialItem xylocain = cbm.createMaterialItem();
            xylocain.SKSCode = "N01BB02";
            xylocain.Location = phase.Location;
            // The material's decision is set to that dentist, so M12 has to list a material whose
            // approver has no initials.
            xylocain.Status.Decided.UserId = noInitials.DentistId;
            phase.Materials.Add(xylocain);
            AddDeleteMaterialUIP m12 = new AddDeleteMaterialUIP { IsInTestEnv = true };

            m12.startFunction(new FunctionArguments { { "interventionItem", phase }, { "patientObject", patient } });

            Assert.AreEqual(1, ((ctrlAddDeleteMaterial)m12.MainControl).listViewMaterialer.Items.Count);
            // Nothing here was committed; Cancel closes the edit opened above.
            cbm.Cancel();
        }

        [Test]
        public void APhaseOfTenDaysIsShownAsTenDays()
        {
            // Ten days in seconds, 864000, passed to two separate DurationText methods.
            const int tenDays = 10 * 24 * 3600;

            // The properties screen is expected to answer in English and the list item in Danish
            // for the same duration.
            Assert.AreEqual("10 days", new InterventionPropertiesUIP().DurationText(tenDays));
            Assert.AreEqual("10 dage", new InterventionListViewItem(new InterventionItem(), null).DurationText(tenDays));
        }

        [Test]
        public void AJournalLineIsTakenOnAnyToothOfTheToothCard()
        {
            ServerLogin.LogIn();
            GenericTextProcessor input = new GenericTextProcessor(Path.Combine(TestContext.CurrentContext.TestDirectory, "Config", "JournalParserConfig.xml"));

            // The two lines are separated by \r\n and each names a tooth; they are expected to
            // come back as anatomy ids 223 and 55, in the order given.
            JournalEntry entry = input.Parse("car +7\r\ncar 05-");

            Assert.AreEqual(new[] { 223, 55 }, entry.LineList.Cast<JournalLine>().Select(line => line.Diagnosis.Location.AnatomyId));
            // "+9" is expected to be refused with JournalParserException.
            Assert.Throws<JournalParserException>(() => input.Parse("car +9"));
        }

        [Test]
        public void ALocationsTextKeepsASurfaceOfAToothBeyondTheOthers()
        {
            ServerLogin.LogIn();

            // Although 223, which the journal-line test reads as +7, is given first, the text is
            // expected to list +5 before it, with the surface form +8.1 last.
            Assert.AreEqual("+5,+7,+8.1", new LocationReference(new[] { 223, 235, 218 }).Text);
        }

        [Test]
        public void TheTermListShowsTheMaterialsWhenTheyAreTicked()
        {
            ServerLogin.LogIn();

            DictionaryUIP m72 = new DictionaryUIP();
            m72.startFunction(new FunctionArguments());

            ctrlDictionary terms = (ctrlDictionary)m72.MainControl;
            Assert.IsTrue(terms.chkShowKlassMateriale.Checked);
            Assert.IsTrue(terms.lvEntries.Items.Cast<ListViewItem>().Any(term => term.Text == "Xylocain"));
        }

        [Test]
        public void ATraumaSchemaRefusedForAnEmptyRegistrationIsSavedOnceFilledIn()
        {
            PatientObject patient = ServerLogin.LogInWithNewPatient(new PatientObject { PatientId = 0, Firstname = "Traume" });
            ContinuationBusinessManager cbm = BusinessManagers.continuationBusinessManager(patient);
            cbm.Edit();
            // The diagnose and its phase are committed first, so the later edits work on stored
            // items.
            DiagnoseItem trauma = cbm.createDiagnoseItem("DK004Q", new LocationReference(229));
            InterventionItem schema = cbm.createInterventionItem();
            schema.SKSCode = "BEAO00";
            schema.Location = new LocationReference(229);
            trauma.Interventions.Add(schema);
            cbm.Commit();

            // Gem in M4010 with the registration left empty: the header is added, the record refused.
            cbm.Edit();
            LORVAFENTraumaSchemaDataObject refused = (LORVAFENTraumaSchemaDataObject)cbm.createResultItem("TMTDIA");
            refused.addTraumaSKSCodes();
            schema.Results.Add(refused);
            refused.Status.SKScode = "TMTAB01";
            // The method group is passed as a TestDelegate, so addTraumaRecordSKSCodes runs inside
            // Assert.Throws and its NullReferenceException is taken as the refusal.
            Assert.Throws<NullReferenceException>(((LORVAFENTraumaSchemaRecordDataObject)cbm.createResultItem("TMTDIC")).addTraumaRecordSKSCodes);
            // Cancel closes the refused edit before the filled-in try below.
            cbm.Cancel();

            cbm.Edit();
            LORVAFENTraumaSchemaDataObject saved = (LORVAFENTraumaSchemaDataObject)cbm.createResultItem("TMTDIA");
            // Unlike the refused header, this one has an anamnesis filled in before its codes are
            // added.
            saved.TraumaAnamnesis = "Faldt på cykel";
            saved.addTraumaSKSCodes();
            schema.Results.Add(saved);
            saved.Status.SKScode = "TMTAB01";
            cbm.Commit();

            // A GepjId above 0 is what the test takes as a schema that was stored.
            Assert.Greater(saved.GepjId, 0);
        }

        [Test]
        public void ARegisteredScorReportNamesThePatientsSchool()
        {
            // The patient's school code 751123 is expected to reappear as "123" in the
            // registration's NAD+SKO segment below.
            PatientObject patient = ServerLogin.LogInWithNewPatient(new PatientObject { PatientId = 0, Firstname = "Scor", SchoolCode = 751123 });
            InterventionItem schema = CommittedPhase(BusinessManagers.continuationBusinessManager(patient));
            SCORSchemaUIP m4009 = new SCORSchemaUIP();
            m4009.setLoggedUserProfile(new UserProfile(1, "admin", "M40", DateTime.Now) { UserConfig = new PrireRel.CybeTor.Config.UserConfiguration() });
            m4009.startFunction(new FunctionArguments { { "patientObject", patient }, { "interventionItem", schema } });
            SCORSchemaControl scor = (SCORSchemaControl)m4009.MainControl;
            // The control is put on a shown form before its checkbox is ticked and its button
            // clicked.
            new Form { Controls = { scor } }.Show();
            scor.CheckBoxRotation.Checked = true;

            scor.buttonRegister.PerformClick();

            // After registering, the label is expected to show today's date in dd-MM-yyyy form.
            Assert.AreEqual(DateTime.Today.ToString("dd-MM-yyyy"), scor.LabelSCOR.Text);
            StringAssert.Contains("NAD+SKO+123'", PrireRel.CybeTor.Data.DataManagerFactory.JournalEntryDataManager.FindSCORRegistrations(patient.PatientId).Last().Text);
        }

        [Test]
        public void AnInvalidatedPhaseIsGoneWhenItsCommitIsAnnounced()
        {
            PatientObject patient = ServerLogin.LogInWithNewPatient(new PatientObject { PatientId = 0, Firstname = "Anamnese" });
            ContinuationBusinessManager cbm = BusinessManagers.continuationBusinessManager(patient);
            InterventionItem phase = CommittedPhase(cbm);
            // As a quick schema closed unsaved invalidates its phase; the record's lists rebuild on CommitDone.
            bool listed = true;
            // listed starts as true, so if CommitDone is never raised the assertion fails as well.
            cbm.CommitDone += delegate { listed = cbm.Interventions.Contains(phase); };

            // Invalidate is expected to raise CommitDone with the phase already gone from
            // Interventions.
            cbm.Invalidate(phase);

            Assert.IsFalse(listed);
        }

        [Test]
        public void AChangedOrtoSchemaClosesWithoutSavingOnNo()
        {
            PatientObject patient = ServerLogin.LogInWithNewPatient(new PatientObject { PatientId = 0, Firstname = "Orto" });
            OrtoSchemaUIP uip = new OrtoSchemaUIP();
            uip.startFunction(new FunctionArguments { { "patientObject", patient }, { "interventionItem", BusinessManagers.continuationBusinessManager(patient).createInterventionItem() } });
            bool closed = false;
            uip.FunctionCompleted += delegate { closed = true; };
            uip.MainControl.Controls.Find("TextBoxDiastema", true)[0].Text = "2";
            // "Skal ændringerne gemmes?" is answered No from its own message loop.
            Timer no = new Timer { Interval = 100 };
            // On the first tick that finds an open form, the timer stops and answers No on every
            // form open at that moment; until then it keeps ticking.
            no.Tick += delegate { foreach (Form box in Application.OpenForms.Cast<Form>().ToList()) { no.Stop(); box.DialogResult = DialogResult.No; } };
            no.Start();

            uip.MenuItemClose.PerformClick();

            Assert.IsTrue(closed);
        }

        /// <summary>
        /// The enamel damage list (TMTDCGD, between root resorption's TMTDCGA-GC and enamel's
        /// observation TMTDCGE) holds its own choices, cut out of the symbol list fetched from the server.
        /// </summary>
        [Test]
        public void TheEnamelDamageListOffersTheEnamelDamageChoices()
        {
            ServerLogin.LogIn();
            // The private static symbol list is swapped for a stub, and the finally block puts the
            // fetched list back for the other tests.
            FieldInfo symbols = typeof(OrtoSchemaDataObject).GetField("alSKSResultRanges", BindingFlags.Static | BindingFlags.NonPublic);
            object fetched = symbols.GetValue(null);
            try
            {
                symbols.SetValue(null, new[] { new PrireRel.Journal.JournalSymbolObject { ClassId = "TMTDCGA001", Term = "Rodresorption" }, new PrireRel.Journal.JournalSymbolObject { ClassId = "TMTDCGD001", Term = "Emaljeskade" } });

                // The expected range starts with a "0" choice that is not among the stubbed
                // symbols, then keeps only the TMTDCGD entry and leaves out the TMTDCGA one.
                Assert.AreEqual(new[] { "0", "TMTDCGD001" }, OrtoSchemaDataObject.EmaljeskaderRange.Select(choice => choice.ClassId).ToArray());
            }
            finally
            {
                symbols.SetValue(null, fetched);
            }
        }

        [Test]
        public void AnOrtoSchemaWithAUnitAfterANumberIsSaved()
        {
            PatientObject patient = ServerLogin.LogInWithNewPatient(new PatientObject { PatientId = 0, Firstname = "Orto" });
            InterventionItem phase = BusinessManagers.continuationBusinessManager(patient).createInterventionItem();
            OrtoSchemaUIP uip = new OrtoSchemaUIP();
            uip.setLoggedUserProfile(new UserProfile(1, "admin", "M10320", DateTime.Now));
            uip.startFunction(new FunctionArguments { { "patientObject", patient }, { "interventionItem", phase } });
            // A unit follows the number in the text box, and saving is still expected to add one
            // result to the phase.
            uip.MainControl.Controls.Find("TextBoxDiastema", true)[0].Text = "2 mm";

            uip.MenuItemSave.PerformClick();

            Assert.AreEqual(1, phase.Results.Count);
        }

        [Test]
        public void ThePocheChartsOptionsOpenWithTheChartsSettings()
        {
            PatientObject patient = ServerLogin.LogInWithNewPatient(new PatientObject { PatientId = 0, Firstname = "Poche" });
            using (dlgPocheOptions valg = new dlgPocheOptions())
            {
                // The dialog gets its data manager before DisplaySettings is set, in the order the
                // test follows.
                valg.PocheDataManager = new PocheDataManager(patient, BusinessManagers.continuationBusinessManager(patient).createInterventionItem());

                valg.DisplaySettings = OptionUtils.GetDefaultOptions();

                // With the default options, the Margo entry at index 0 is expected to be visible
                // in the table.
                Assert.IsTrue(((PocheOption)valg.DisplaySettings[PocheOption.GetKey(PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums.PocheObjectTypes.Margo, 0)]).IsVisibleInTable);
            }
        }

        [Test]
        public void ThePocheOptionsCloseOnOK()
        {
            PocheOptionsUIP m4006 = new PocheOptionsUIP();
            // An empty PatientObject is enough here; no server login takes place in this test.
            m4006.startFunction(new FunctionArguments { { "patientObject", new PatientObject() } });
            bool closed = false;
            m4006.FunctionCompleted += delegate { closed = true; };

            m4006.MenuItemOK.PerformClick();

            Assert.IsTrue(closed);
        }

        [Test]
        public void TheSchemaListOpensNoSchemaWhenItIsTabbedInto()
        {
            using (Form form = new Form())
            {
                SelectSchemaToViewControl m572 = new SelectSchemaToViewControl();
                form.Controls.Add(m572);
                bool opened = false;
                // The flag records any schema opening; tabbing into the list must not raise it,
                // even with an item selected.
                m572._openSchema += delegate { opened = true; };
                System.Windows.Forms.ListView list = (System.Windows.Forms.ListView)m572.Controls.Find("_schemaListView", true)[0];
                list.Items.Add("Poche").Selected = true;
                form.Show();
                m572.Controls.Find("_deptComboBox", true)[0].Focus();
                // DoEvents runs the pending focus messages, so the handlers for moving focus run
                // before the next step and before the assertions.
                Application.DoEvents();

                list.Focus();
                Application.DoEvents();

                Assert.IsTrue(list.Focused);
                Assert.IsFalse(opened);
            }
        }

        [Test]
        public void AMaterialsNoteLeftUnaddedIsAskedAboutInWords()
        {
            PatientObject patient = ServerLogin.LogInWithNewPatient(new PatientObject { PatientId = 0, Firstname = "Materiale" });
            MaterialPropertiesUIP m19 = new MaterialPropertiesUIP();
            m19.setLoggedUserProfile(new UserProfile(1, "admin", "M19", DateTime.Now));
            MaterialItem xylocain = BusinessManagers.continuationBusinessManager(patient).createMaterialItem();
            xylocain.SKSCode = "N01BB02";
            m19.startFunction(new FunctionArguments { { "materialItem", xylocain }, { "patientObject", patient } });
            new ToolContextWrapper().WrapUIP(m19);
            ((MaterialPropertiesControl)m19.MainControl).textBoxTA.Text = "Ny note";
            // Luk asks "materialPropertiesUIP.ConfirmClose" by id; the box's text (Mono's UIAMessage) is read and answered No from its own message loop.
            // The note is still unadded after No, so the next Luk asks again.
            string shownText = null;
            int asked = 0;
            Timer no = new Timer { Interval = 100 };
            // Only Mono's MessageBoxForm is answered. The timer is not stopped inside the handler,
            // so it can answer the box raised by each of the two Luk clicks and count both.
            no.Tick += delegate { foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name == "MessageBoxForm").ToList()) { asked++; shownText = (string)box.GetType().GetProperty("UIAMessage", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(box); box.DialogResult = DialogResult.No; } };
            no.Start();

            m19.MenuItemEscapeKey.PerformClick();
            m19.MenuItemEscapeKey.PerformClick();
            no.Stop();

            // The text is expected to be the resource string, not the id it was asked by, and the
            // screen stays open after both No answers.
            Assert.AreEqual(PrireRel.CybeTor.Properties.Resources.materialPropertiesUIPConfirmClose, shownText);
            Assert.AreEqual(2, asked);
            Assert.IsFalse(m19.IsCompleted);
        }

        /// <summary>
        /// "Nyt billede" in the X-ray schema (M5016) opens the patient in Arion (the stand-in, found by
        /// CreateObject beside the tests) by the patient's number, also for a CPR number beyond int's range.
        /// </summary>
        [Test]
        public void ANewXRayImageOpensAPatientBornLateInTheMonthInArion()
        {
            PatientObject patient = ServerLogin.LogInWithNewPatient(new PatientObject { PatientId = 0, Firstname = "Røntgen" });
            // 3112991234 is beyond int's range, whose maximum is 2147483647, so the CPR cannot be
            // held as an int.
            patient.Cpr = "3112991234";
            XRayUIP m5016 = new XRayUIP();
            m5016.setLoggedUserProfile(new UserProfile(1, "admin", "M5016", DateTime.Now));
            m5016.startFunction(new FunctionArguments { { "patientObject", patient }, { "interventionItem", BusinessManagers.continuationBusinessManager(patient).createInterventionItem() } });

            using (Form form = new Form())
            {
                form.Controls.Add(m5016.MainControl);
                form.Show();
                ((IButtonControl)m5016.MainControl.Controls.Find("_createNewImageButton", true)[0]).PerformClick();
            }

            object arion = typeof(XRayUIP).GetField("_arion", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(m5016);
            Assert.AreEqual(patient.PatientId, arion.GetType().GetProperty("ActivePatientNr").GetValue(arion));
        }

        [Test]
        public void AMaterialSchemaStoresOnlyTheEntriesFilledIn()
        {
            // GepjId -1 and a single filled field: PrepareForSave is expected to store that field
            // only, as one sub-result.
            PrireRel.CybeTor.Journal.BM.MaterialSchema.MaterialSchemaDataObject schema = new PrireRel.CybeTor.Journal.BM.MaterialSchema.MaterialSchemaDataObject { GepjId = -1 };
            schema.Material_a_1 = "Alginat";

            schema.PrepareForSave();

            Assert.AreEqual(1, schema.JournalInterventionResult.SubResults.Count);
        }

        [Test]
        public void ADynamicSchemaOpenedReadOnlyCannotBeSaved()
        {
            PatientObject patient = ServerLogin.LogInWithNewPatient(new PatientObject { PatientId = 0, Firstname = "Skema" });
            ContinuationBusinessManager cbm = BusinessManagers.continuationBusinessManager(patient);
            // A schema as the designer (M4040) saves it, the stand-in server giving it its code.
            string form = DQGenerator.GenerateXML(new DQObject[0], new Group[0]);
            var schema = (PrireRel.General.SchemaDefinitionObject)PrireRel.CybeTor.Data.DataManagerFactory.SchemaDefinitionDataManager.Create(
                new PrireRel.General.SchemaDefinitionObject { Name = "Kun læse " + patient.Cpr, TypeId = 1, ConfigData = form, IsActive = true, IsDynamic = true, SKSKode = "", Version = DateTime.Now, ModuleNumber = "" });
            InterventionItem phase = CommittedPhase(cbm);
            cbm.Edit();
            ResultItem entry = cbm.createResultItem(schema.SKSKode);
            phase.Results.Add(entry);
            // The result is committed under the schema's code before the read-only screen opens
            // it.
            entry.Status.SKScode = "TMTABD01";
            cbm.Commit();
            DynamicSchemaUIP m4008 = new DynamicSchemaUIP();
            m4008.setLoggedUserProfile(new UserProfile(1, "admin", "M4008", DateTime.Now));

            // As the Skemaer tab opens an imported schema.
            m4008.startFunction(new FunctionArguments { { "schemaDefinitionObject", schema }, { "interventionItem", phase }, { "patientObject", patient }, { "resultItem", entry }, { "viewOnly", true } });

            // Opened with viewOnly true, the screen is expected to offer Save disabled.
            Assert.IsFalse(m4008.MenuItemSave.Enabled);
        }

        /// <summary>A DZ012 diagnose on the whole patient with its BEAO00 phase, committed, as a quick schema's button makes them.</summary>
        private static InterventionItem CommittedPhase(ContinuationBusinessManager cbm)
        {
            cbm.Edit();
            InterventionItem phase = cbm.createInterventionItem();
            phase.SKSCode = "BEAO00";
            phase.Location = new LocationReference(313);
            // The phase is added under the diagnose, not to cbm.Interventions directly as in the
            // material test above.
            cbm.createDiagnoseItem("DZ012", new LocationReference(313)).Interventions.Add(phase);
            // Commits so the caller starts outside an edit; callers that change more call Edit
            // again.
            cbm.Commit();
            return phase;
        }
    }
}
