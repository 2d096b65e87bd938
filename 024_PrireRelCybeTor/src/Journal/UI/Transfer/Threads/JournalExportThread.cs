/*
 * Exports patient journals on a background worker. For each requested patient it fetches the
 * journal data from TransferDataManager and writes it as one XML document in the export directory,
 * then optionally packs the written files into a zip archive. Execute passes the argument to the
 * BackgroundWorker, Thread_DoWork marks each ExportListItem with its outcome, and
 * Thread_RunWorkerCompleted hands either the worker error or the collected result to ThreadDone.
 * Write builds the XML, using List to skip null lists and Kontekst and Status to fill the shared
 * context and status fields.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.IO;
using System.IO.Compression;
using System.Xml;

using PrireRel.CybeTor.Journal.DL.Transfer.DataObjects;
using PrireRel.CybeTor.Journal.Transfer.DL;
using PrireRel.CybeTor.Journal.Transfer.DL.DataObjects;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.GEpjTypes;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.KontekstTypes;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.VaerdiTypes;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;
using PrireRel.CybeTor.Dentist.DL;


namespace PrireRel.CybeTor.Journal.UI.Transfer.Threads
{
    /// <summary>
    /// Signature for ThreadDone; its event args hold either the worker error or the finished
    /// result, as Thread_RunWorkerCompleted chooses.
    /// </summary>
    internal delegate void JournalExportThreadDoneEventHandler(Object sender, JournalExportThreadDoneEventArgs e);

    /// <summary>
    /// Exports patients' journals from the server as GEPJ XML files, one file per patient, written
    /// the way JournalImportThread reads them, and gathers them in a zip file when asked.
    /// </summary>
    class JournalExportThread
    {
        /// <summary>
        /// Raised once per Execute when the worker finishes; with no subscriber the outcome is
        /// dropped. BackgroundWorker raises completion on the synchronization context captured by
        /// RunWorkerAsync, so when Execute is called from the UI thread the handlers run there.
        /// </summary>
        public event JournalExportThreadDoneEventHandler ThreadDone;

        /// <summary>
        /// One worker per instance. A BackgroundWorker runs one job at a time, so calling Execute
        /// again before the previous run completes makes RunWorkerAsync throw
        /// InvalidOperationException.
        /// </summary>
        private BackgroundWorker backgroundWorker;

        /// <summary>
        /// Both handlers are hooked before any run, so Execute can be called right after
        /// construction; nothing in this class unhooks them.
        /// </summary>
        public JournalExportThread()
        {
            backgroundWorker = new BackgroundWorker();
            backgroundWorker.DoWork += new DoWorkEventHandler(this.Thread_DoWork);
            backgroundWorker.RunWorkerCompleted += new RunWorkerCompletedEventHandler(this.Thread_RunWorkerCompleted);
        }

        /// <summary>
        /// Returns at once; the outcome arrives only through ThreadDone.
        /// </summary>
        public void Execute(JournalExportThreadArgument args)
        {
            backgroundWorker.RunWorkerAsync(args);
        }

        /// <summary>
        /// e.Error is set only when an exception escapes Thread_DoWork, meaning one thrown outside
        /// its try block, because everything inside is caught and stored in the result. Reading
        /// e.Result while e.Error is set throws, which is why the two branches exclude each other.
        /// </summary>
        private void Thread_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            if (ThreadDone != null)
                if (e.Error != null)
                    ThreadDone(this, new JournalExportThreadDoneEventArgs(e.Error));
                else
                    ThreadDone(this, new JournalExportThreadDoneEventArgs((JournalExportThreadResult)e.Result));
        }

        /// <summary>
        /// A patient whose journal names clinicians without an authorization id is not written;
        /// its item gets that status with the clinicians.
        /// </summary>
        private void Thread_DoWork(object sender, DoWorkEventArgs e)
        {
            // Created before the try, so a failure partway through still returns the items handled
            // so far, in input order.
            JournalExportThreadResult result = new JournalExportThreadResult();
            result.ExportListItems = new ArrayList();
            try
            {
                JournalExportThreadArgument args = (JournalExportThreadArgument)e.Argument;
                // Starts true and is cleared by a blocked patient or by an exception. The loop
                // continues past a blocked patient, so a false value does not mean that nothing
                // was written.
                result.Success = true;
                // Read once from the local clock, so every file name and the zip name in one run
                // share the same day-month-year text, even if the run crosses midnight.
                string date = DateTime.Now.ToString("dd-MM-yyyy");
                // Paths of the files actually written; only these go into the zip.
                ArrayList files = new ArrayList();
                // One data manager serves every patient in the run.
                TransferDataManager tdm = new TransferDataManager();
                foreach (ExportListItem eli in args.ExportListItems)
                {
                    JournalTransferDataObject request = new JournalTransferDataObject();
                    request.PatientID = eli.CPR;
                    JournalTransferDataObject jtdo = tdm.Export(request);

                    // A null list and an empty list both mean that every clinician has an
                    // authorization id.
                    if (jtdo.DentistWithoutAuthorizationIdList != null && jtdo.DentistWithoutAuthorizationIdList.Count > 0)
                    {
                        eli.Status = ExportListStatus.DentistMissingAuthorization;
                        eli.Additional = jtdo.DentistWithoutAuthorizationIdList;
                        // The only per-patient failure that lets the loop go on to the next
                        // patient.
                        result.Success = false;
                    }
                    else
                    {
                        // Placeholders are replaced by exact, case-sensitive match. For example,
                        // the template journal_[cpr]_[dato].xml for CPR 123 becomes journal_123_
                        // followed by the run date and .xml. Tokens not handled here stay in the
                        // name.
                        string fileName = args.EksportFileName.Replace("[cpr]", eli.CPR).Replace("[fornavn]", eli.FirstName)
                            .Replace("[efternavn]", eli.LastName).Replace("[dato]", date);
                        // [nummer] is filled last. IDManager.GetID receives the name with the
                        // other placeholders already substituted and [nummer] still in it.
                        fileName = fileName.Replace("[nummer]", IDManager.GetID(fileName).ToString());
                        // Path.Combine returns fileName alone when it is an absolute path; the
                        // export directory is then ignored.
                        string path = Path.Combine(args.EksportDirectory, fileName);
                        // XmlDocument.Save creates the file or overwrites one with the same name.
                        // An IO failure here goes to the catch and stops all remaining patients.
                        Write(jtdo).Save(path);
                        files.Add(path);
                        eli.Status = ExportListStatus.Ok;
                    }
                    // Every handled item is returned, whatever its status; the caller's own items
                    // are changed in place.
                    result.ExportListItems.Add(eli);
                }

                // No zip is made when every patient was blocked, because files is then empty.
                if (args.Compress && files.Count > 0)
                {
                    // Only [dato] is substituted in the zip name. FileMode.Create overwrites an
                    // existing archive, and disposing the ZipArchive also closes the FileStream it
                    // was given.
                    using (ZipArchive zip = new ZipArchive(new FileStream(args.CompressFileName.Replace("[dato]", date), FileMode.Create), ZipArchiveMode.Create))
                    {
                        foreach (string file in files)
                        {
                            // Entries are named by file name only, without the export directory.
                            // This method leaves the source XML files on disk after zipping them.
                            using (Stream entry = zip.CreateEntry(Path.GetFileName(file)).Open())
                            using (FileStream source = File.OpenRead(file))
                            {
                                source.CopyTo(entry);
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // The caught exception is kept as the inner exception. Items after the failing
                // patient are absent from ExportListItems, and files already written stay where
                // they are.
                result.Exception = new Exception("Der skete en fejl under eksport af journaler", ex);
                result.Success = false;
            }
            // Assigned outside the try, so the result reaches Thread_RunWorkerCompleted on failure
            // too.
            e.Result = result;
        }

        /// <summary>
        /// The GEPJ document of one journal: every element as JournalImportThread reads it back.
        /// </summary>
        internal static XmlDocument Write(JournalTransferDataObject jtdo)
        {
            XmlDocument doc = new XmlDocument();
            XmlElement root = doc.CreateElement(Constants.GEPJ_INTERFACE);
            // The root must be appended before any Add call, because Add appends to
            // doc.DocumentElement, which stays null until this line.
            doc.AppendChild(root);

            // Element groups are written in this fixed order, one element per data object, and a
            // null list writes nothing for its group. Each value passes through the Generate
            // wrapper of its schema type.
            foreach (CountyDataObject o in List(jtdo.County))
                Add(doc, new County { Vaerdi = StringType.Generate(o.CountyName), CountyID = StringType.Generate(o.CountyID) });
            foreach (ForloebDataObject o in List(jtdo.ForloebList))
                Add(doc, new Forloeb { ID = ObjektId.Generate(o.ForloebID), PatientID = ObjektId.Generate(o.PatientID) });
            foreach (ForloebSymboliseringDataObject o in List(jtdo.ForloebSymboliseringList))
                Add(doc, new ForloebSymbolisering { DiagnoseID = ObjektId.Generate(o.DiagnoseID), ForloebID = ObjektId.Generate(o.ForloebID) });
            foreach (InterventionDataObject o in List(jtdo.InterventionList))
                Add(doc, new Intervention
                {
                    Art = ObjektId.Generate(o.Art),
                    BatchNummerBiologiskProdukt = KlassId.Generate(o.BatchNummerBiologiskProdukt),
                    Betingelse = StringType.Generate(o.Betingelse),
                    FaktiskAdministrationsMaade = KlassId.Generate(o.FaktiskAdministrationsMaade),
                    FaktiskAdministrationsVej = KlassId.Generate(o.FaktiskAdministrationsVej),
                    FaktiskDosisHastighedEnhed = KlassId.Generate(o.FaktiskDosisHastighedEnhed),
                    FaktiskDosisHastighedVaerdi = FloatType.Generate(o.FaktiskDosisHastighedVaerdi),
                    FaktiskDosisMaengdeEnhed = KlassId.Generate(o.FaktiskDosisMaengdeEnhed),
                    FaktiskDosisMaengdeVaerdi = FloatType.Generate(o.FaktiskDosisMaengdeVaerdi),
                    FaktiskMedicin = KlassId.Generate(o.FaktiskMedicin),
                    FaktiskSelvAdministration = IntType.Generate(o.FaktiskSelvAdministration),
                    ID = ObjektId.Generate(o.InterventionID),
                    MedicinblandingID = ObjektId.Generate(o.MedicinblandingID),
                    RepAntal = NonNegativeIntegerType.Generate(o.RepAntal),
                    RepPeriode = Tidsinterval.Generate(o.RepPeriode),
                    RepType = ObjektId.Generate(o.RepType)
                });
            foreach (DiagnoseDataObject o in List(jtdo.DiagnoseList))
                Add(doc, new Diagnose { Art = ObjektId.Generate(o.Art), ID = ObjektId.Generate(o.DiagnoseID), UdgoererDelDiagnoseAf = ObjektId.Generate(o.UdgoererDelDiagnoseAf) });
            foreach (IndikationstilknytningDataObject o in List(jtdo.IndikationstilknytningList))
                Add(doc, new Indikationstilknytning { DiagnoseID = ObjektId.Generate(o.DiagnoseID), InterventionID = ObjektId.Generate(o.InterventionID) });
            foreach (TilstandSpecDataObject o in List(jtdo.TilstandSpecList))
                Add(doc, new TilstandSpec
                {
                    Aktualitet = KlassId.Generate(o.Aktualitet),
                    Benaevnelse = KlassId.Generate(o.Benaevnelse),
                    Lokalisation = ObjektId.Generate(o.Lokalisation),
                    Morfologi = KlassId.Generate(o.Morfologi),
                    PatologiskProces = KlassId.Generate(o.PatologiskProces),
                    Stadium = KlassId.Generate(o.Stadium),
                    Svaerhedsgrad = KlassId.Generate(o.Svaerhedsgrad),
                    Sygdomsudvikling = KlassId.Generate(o.Sygdomsudvikling),
                    TilstandSpecID = ObjektId.Generate(o.TilstandSpecID),
                    UdloesendeAgens = KlassId.Generate(o.UdloesendeAgens)
                });
            foreach (AnatomiDataObject o in List(jtdo.AnatomiList))
                Add(doc, new Anatomi { AnatomiID = ObjektId.Generate(o.AnatomiID), Fokus = KlassId.Generate(o.Fokus), Lateralitet = KlassId.Generate(o.Lateralitet) });
            foreach (AktivitetSpecDataObject o in List(jtdo.AktivitetSpecList))
                Add(doc, new AktivitetSpec
                {
                    AktivitetSpecID = ObjektId.Generate(o.AktivitetsSpecID),
                    Benaevnelse = KlassId.Generate(o.Benaevnelse),
                    Lokalisation = ObjektId.Generate(o.Lokalisation),
                    Morfologi = KlassId.Generate(o.Morfologi),
                    Observationsemne = KlassId.Generate(o.Observationsemne),
                    Proevemateriale = KlassId.Generate(o.Proevemateriale)
                });
            foreach (IDelingDataObject o in List(jtdo.IDelingList))
                Add(doc, new IDeling { DelAfInterventionID = ObjektId.Generate(o.DelAfInterventionID), InterventionID = ObjektId.Generate(o.InterventionID) });
            // The three status kinds set their own fields in the initializer, then take the shared
            // context and status fields from Status before being appended.
            foreach (DiagnoseStatusDataObject o in List(jtdo.DiagnoseStatusList))
            {
                Diagnosestatus status = new Diagnosestatus { Prioritet = IntType.Generate(o.Prioritet) };
                Status(status, o.KontekstID, o.Art, o.Aarsag, o.GEpjID, o.Afloeser, o.Dokumenteret, o.DokumenteretAf, o.Besluttet, o.BesluttetAf, o.EjerArt);
                Add(doc, status);
            }
            foreach (DiagnostikNotatDataObject o in List(jtdo.DiagnostikNotatList))
                Add(doc, new Diagnostiknotat { Beskrivelse = StringType.Generate(o.Beskrivelse), ID = ObjektId.Generate(o.DiagnostikNotatID), KontekstID = ObjektId.Generate(o.KontekstID) });
            foreach (EksternIdDataObject o in List(jtdo.EksternIdList))
                Add(doc, new EksternId
                {
                    Domaene = KlassId.Generate(o.Domaene),
                    EksternID = KlassId.Generate(o.EksternID),
                    LokalNumID = LongType.Generate(o.LokalNumID),
                    LokalStrID = StringType.Generate(o.LokalStrID)
                });
            foreach (InterventionsstatusDataObject o in List(jtdo.InterventionsstatusList))
            {
                Interventionsstatus status = new Interventionsstatus
                {
                    ForventetStart = Tidspunkt.Generate(o.ForventetStart),
                    ForventetVarighed = Tidsinterval.Generate(o.ForventetVarighed),
                    NumeriskPrioritet = IntType.Generate(o.NumeriskPrioritet),
                    Prioritet = KlassId.Generate(o.Prioritet),
                    UdfoerendeEnhed = ObjektId.Generate(o.UdfoerendeEnhed),
                    UdfoerLokation = KlassId.Generate(o.UdfoerLokation)
                };
                Status(status, o.KontekstID, o.Art, o.Aarsag, o.GEpjID, o.Afloeser, o.Dokumenteret, o.DokumenteretAf, o.Besluttet, o.BesluttetAf, o.EjerArt);
                Add(doc, status);
            }
            foreach (InterventionsresultatDataObject o in List(jtdo.InterventionsresultatList))
                Add(doc, new Interventionsresultat
                {
                    ID = ObjektId.Generate(o.InterventionsresultatID),
                    InterventionID = ObjektId.Generate(o.InterventionID),
                    Midlertidig = IntType.Generate(o.Midlertidig),
                    ResType = KlassId.Generate(o.ResType),
                    TopLevelResultatID = ObjektId.Generate(o.TopLevelResultatID),
                    UdgoerDelresultatAfID = ObjektId.Generate(o.UdgoerDelResultatAf)
                });
            foreach (InterventionsnotatDataObject o in List(jtdo.InterventionsnotatList))
                Add(doc, new Interventionsnotat { Art = KlassId.Generate(o.Art), Beskrivelse = StringType.Generate(o.Beskrivelse), ID = ObjektId.Generate(o.InterventionsnotatID), KontekstID = ObjektId.Generate(o.KontekstID) });
            foreach (ResultatStatusDataObject o in List(jtdo.ResultatStatusList))
            {
                Resultatstatus status = new Resultatstatus { Enhed = KlassId.Generate(o.Enhed), Rolle = KlassId.Generate(o.Rolle) };
                Status(status, o.KontekstID, o.Art, o.Aarsag, o.GEpjID, o.Afloeser, o.Dokumenteret, o.DokumenteretAf, o.Besluttet, o.BesluttetAf, o.EjerArt);
                Add(doc, status);
            }
            foreach (RInfoElementDataObject o in List(jtdo.RInfoElementList))
                Add(doc, new RInfoElement
                {
                    ErContainer = IntType.Generate(o.ErContainer),
                    ErStorVaerdi = IntType.Generate(o.ErStorVaerdi),
                    GEpjInfoID = ObjektId.Generate(o.GEpjInfoID),
                    InterventionsresultatID = ObjektId.Generate(o.InterventionsresultatID),
                    Mening = KlassId.Generate(o.Mening),
                    NullType = KlassId.Generate(o.NullType),
                    ResultatInfoID = ObjektId.Generate(o.ResultatInfoID),
                    StorVaerdi = StringType.Generate(o.StorVaerdi),
                    Vaerdi = StringType.Generate(o.Vaerdi)
                });
            // A correction has context fields but no status fields, so it goes through Kontekst
            // alone. Kontekst returns its argument, which lets the element be built inline.
            foreach (GEpjRettelseDataObject o in List(jtdo.GEpjRettelseList))
                Add(doc, Kontekst(new GEpjRettelse { GEpjRettetFraID = ObjektId.Generate(o.GEpjRettetFraID), GEpjRettetTilID = ObjektId.Generate(o.GEpjRettetTilID) },
                    o.KontekstID, o.Dokumenteret, o.DokumenteretAf, o.Besluttet, o.BesluttetAf, o.EjerArt));
            // Clinicians are the last object group; IsActive is written as 1 or 0.
            foreach (DentistObject o in List(jtdo.DentistList))
                Add(doc, new Behandler
                {
                    AuthorizationID = StringType.Generate(o.AuthorizationId),
                    BehandlerID = ObjektId.Generate(o.DentistId),
                    ErAktiv = IntType.Generate(o.IsActive ? 1 : 0),
                    Initialer = StringType.Generate(o.Initials),
                    LoginID = StringType.Generate(o.LoginId),
                    Navn = StringType.Generate(o.Name),
                    Note = StringType.Generate(o.Note),
                    Type = IntType.Generate(o.Type)
                });
            // A simple type has no tag of its own, so the list is named after its field.
            if (jtdo.UsedSKSKodeList != null)
                root.AppendChild(StringListType.Generate(jtdo.UsedSKSKodeList).Write(doc, "usedSKSKodeList"));
            // The document is returned unsaved; Thread_DoWork saves it to the patient's file.
            return doc;
        }

        /// <summary>
        /// Lets each foreach in Write treat a null list as empty. Those loops cast every element to
        /// the named data object type, so an element of another type throws InvalidCastException,
        /// which Thread_DoWork catches.
        /// </summary>
        private static ICollection List(ArrayList list)
        {
            return list != null ? (ICollection)list : new object[0];
        }

        /// <summary>
        /// Serializes the node under its own Tag and appends it to the root; this needs the
        /// document element to exist already.
        /// </summary>
        private static void Add(XmlDocument doc, AbstractNode node)
        {
            doc.DocumentElement.AppendChild(node.Write(doc, node.Tag));
        }

        /// <summary>
        /// Fills the six context fields shared by corrections and statuses from the data object's
        /// flat values. It returns the same object, so a call can be nested inside Add.
        /// </summary>
        private static AbstractKontekst Kontekst(AbstractKontekst kontekst, int kontekstID, string dokumenteret, string dokumenteretAf, string besluttet, string besluttetAf, string ejerArt)
        {
            kontekst.ID = ObjektId.Generate(kontekstID);
            kontekst.Dokumenteret = Tidspunkt.Generate(dokumenteret);
            kontekst.DokumenteretAf = Personale.Generate(dokumenteretAf);
            kontekst.Besluttet = Tidspunkt.Generate(besluttet);
            kontekst.BesluttetAf = Personale.Generate(besluttetAf);
            kontekst.EjerArt = KlassId.Generate(ejerArt);
            return kontekst;
        }

        /// <summary>
        /// Status types are contexts too. This first fills the context fields through Kontekst,
        /// then the four status fields. The nullable ids are passed to ObjektId.Generate unchanged.
        /// </summary>
        private static void Status(GEpjStatus status, int kontekstID, string art, string aarsag, int? gEpjID, int? afloeser, string dokumenteret, string dokumenteretAf, string besluttet, string besluttetAf, string ejerArt)
        {
            Kontekst(status, kontekstID, dokumenteret, dokumenteretAf, besluttet, besluttetAf, ejerArt);
            status.Art = KlassId.Generate(art);
            status.Aarsag = KlassId.Generate(aarsag);
            status.GEpjID = ObjektId.Generate(gEpjID);
            status.Afloeser = ObjektId.Generate(afloeser);
        }
    }
}
