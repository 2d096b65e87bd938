/*
 * Imports patient journal files in the background: each queued item's XML file is parsed,
 * converted into one transfer object and handed to a TransferDataManager. Execute starts a
 * BackgroundWorker whose DoWork loop calls ImportFile for every item, and ImportFile opens the
 * file and passes the stream to ImportFromStream. ImportFromStream turns each top-level XML
 * element into a data object through the matching Handle method, then checks the used SKS codes,
 * then the dentists, and only then imports and polls for the job's status. Each item's outcome is
 * written back onto that ImportListItem, and ThreadDone reports the collected result or the
 * exception.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.IO;

using PrireRel.CybeTor.Journal.Transfer.DL;
using System.ComponentModel;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.Elements;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.GEpjTypes;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.KontekstTypes;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.VaerdiTypes;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;
using PrireRel.CybeTor.Patient.DL;
using PrireRel.CybeTor.Dentist.DL;

using PrireRel.CybeTor.Journal.DL.Transfer.DataObjects;
using PrireRel.CybeTor.Data;
using PrireRel.Data;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Patient.BM;
using PrireRel.CybeTor.Journal.Transfer.DL.DataObjects;

namespace PrireRel.CybeTor.Journal.UI.Transfer.Threads
{
	/// <summary>
	/// Wraps one BackgroundWorker. Subscribe to ThreadDone before calling Execute, because the
	/// outcome of a run is delivered only through that event.
	/// </summary>
	class JournalImportThread
	{
		#region Public Events
	    /// <summary>
	    /// Raised once per completed run, with either an exception or a JournalImportThreadResult.
	    /// If nobody subscribes, the outcome is dropped.
	    /// </summary>
	    public event JournalImportThreadDoneEventHandler ThreadDone;		
	    #endregion
	    
		#region Private Fields
	    /// <summary>
	    /// Created once in the constructor and reused by every Execute call on this instance.
	    /// </summary>
	    private BackgroundWorker backgroundWorker;
	    #endregion
	    
		#region Constructors
	    public JournalImportThread()
		{
			backgroundWorker = new BackgroundWorker();
			// The handlers are attached once here. DoWork runs on a thread-pool thread, and
			// RunWorkerCompleted is raised on the synchronization context that called
			// RunWorkerAsync.
			backgroundWorker.DoWork += new DoWorkEventHandler(this.Thread_DoWork);
			backgroundWorker.ProgressChanged += new ProgressChangedEventHandler(this.Thread_ProgressChanged);
			backgroundWorker.RunWorkerCompleted += new RunWorkerCompletedEventHandler(this.Thread_RunWorkerCompleted);
		}
	    #endregion

		#region Public Methods
	    /// <summary>
	    /// Returns at once and does the work on a background thread. A BackgroundWorker refuses a
	    /// second RunWorkerAsync while it is still busy, so one instance runs only one import at a
	    /// time.
	    /// </summary>
	    public void Execute(JournalImportThreadArgument args)
	    {
	    	backgroundWorker.RunWorkerAsync(args);
	    }
	    #endregion
	    
		#region Event Handlers
		
		/// <summary>
		/// Turns the worker's outcome into a ThreadDone event. An unhandled error from DoWork takes
		/// precedence, then an Exception placed in Result, and otherwise Result is cast to
		/// JournalImportThreadResult.
		/// </summary>
		private void Thread_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
		{
			// Without subscribers the completed outcome is discarded silently.
			if (ThreadDone!=null)
				if (e.Error!=null)
					ThreadDone(this, new JournalImportThreadDoneEventArgs(e.Error));
				else if (e.Result is Exception)
					ThreadDone(this,new JournalImportThreadDoneEventArgs(e.Result as Exception));
				else
				 ThreadDone(this, new JournalImportThreadDoneEventArgs((JournalImportThreadResult)e.Result));
		}

		private void Thread_ProgressChanged(object sender, ProgressChangedEventArgs e)
		{
		    throw new Exception("The method or operation is not implemented.");
		}

		/// <summary>
		/// Processes the items one after another, in list order. A failure in one file is recorded
		/// on that item and does not stop the loop. Only an exception outside ImportFile, such as a
		/// wrong argument type, aborts the rest of the batch.
		/// </summary>
		private void Thread_DoWork(object sender, DoWorkEventArgs e)
	    {
			JournalImportThreadResult result = new JournalImportThreadResult();
			result.ImportListItems = new System.Collections.ArrayList();
			try
			{
				// This cast sits inside the try, so an argument of the wrong type ends up as the
				// wrapped result.Exception rather than as e.Error.
				JournalImportThreadArgument args = (JournalImportThreadArgument)e.Argument;
				// Success is set before any file is tried, and the loop never clears it. A caller
				// must check Failure to learn whether any item went wrong.
				result.Success=true;
				foreach(ImportListItem ili in args.ImportListItems)
				{
					// ImportFile never throws, because it converts every exception into an
					// ImportResult of type ExceptionCaught.
					ImportResult res = ImportFile(ili, args);
					// A result type that no case handles would leave the item's status unchanged.
					switch(res.Type) 
					{
						case ImportResultType.Success:
							ili.Status = ImportListStatus.Ok;
							break;
						case ImportResultType.MissingSKS:
							ili.Status = ImportListStatus.SKSMissing;
							// The list of missing codes is stored on the item so that the caller
							// can show which codes to add.
							ili.Additional = res.MissingSKS;
							result.Failure = true;
							break;
						case ImportResultType.MissingDentist:
							ili.Status = ImportListStatus.DentistMissing;
							ili.Additional = res.MissingDentist;
							result.Failure = true;
							break;
						case ImportResultType.ExceptionCaught:
							ili.Status = ImportListStatus.ExceptionCaught;
							ili.Additional = res.Exception;
							result.Failure = true;
							break;
					}
					// The item object is the same instance as in the argument list, so its new
					// Status is also visible through args.ImportListItems.
					result.ImportListItems.Add(ili);
				}
			}
			catch(Exception ex) 
			{
				// Items handled before the exception keep their statuses and stay in
				// result.ImportListItems. Later items are neither processed nor added.
				result.Exception = new Exception("Der skete en fejl under importering af journaler",ex);
				result.Failure=true;
			}
		    // Assigned on both paths, so RunWorkerCompleted always receives a
		    // JournalImportThreadResult when DoWork returns normally.
		    e.Result = result;
	    }
		#endregion
	    
		#region Private Methods

		/// <summary>
		/// Success is the first member and therefore the default value of a new ImportResult's
		/// Type. A result counts as Success unless some step sets another type.
		/// </summary>
		private enum ImportResultType
		{
			Success,
			MissingSKS,
			MissingDentist,
			ExceptionCaught
		}

		/// <summary>
		/// Carries the outcome of one file. Only the collection that matches Type is expected to
		/// hold data: MissingSKS, MissingDentist or Exception.
		/// </summary>
		private class ImportResult
		{
			private ImportResultType mType;

			public ImportResultType Type
			{
				get
				{
					return this.mType;
				}

				set
				{
					this.mType = value;
				}
			}
			/// <summary>
			/// Created together with the object and exposed without a setter, so callers add to it
			/// and never see null.
			/// </summary>
			private List<string> mMissingSKS = new List<string>();

			public List<string> MissingSKS
			{
				get
				{
					return this.mMissingSKS;
				}
			}
			/// <summary>
			/// Holds DentistObject instances, taken from the list that the behandler check returns.
			/// </summary>
			private System.Collections.ArrayList mMissingDentist = new System.Collections.ArrayList();

			public System.Collections.ArrayList MissingDentist
			{
				get
				{
					return this.mMissingDentist;
				}
			}
			private Exception mException;

			public Exception Exception
			{
				get
				{
					return this.mException;
				}

				set
				{
					this.mException = value;
				}
			}
		}

		/// <summary>
		/// Never throws to its caller. Any exception from opening, parsing or importing, including
		/// ones thrown by the Handle methods and by AwaitImportJob, becomes an ExceptionCaught
		/// result wrapping the original exception.
		/// </summary>
		private static ImportResult ImportFile(ImportListItem ili, JournalImportThreadArgument args)
		{
			FileStream fs = null;
			try
			{
				// Has to be decompressed
				if(ili.CompressedFilename!=null)
					throw new NotImplementedException("Support for compressed files not implemented");

				// FileMode.Open throws if the file does not exist, and the catch below reports
				// that as an ExceptionCaught result for this item.
				fs = new FileStream(ili.Filename, FileMode.Open, FileAccess.Read);
				return ImportFromStream(ili, fs, args);
			} 
			catch(Exception ex) 
			{
				ImportResult res = new ImportResult();
				res.Type = ImportResultType.ExceptionCaught;
				// The error message names the compressed archive too when the item has one, so the
				// user can tell which file inside which archive failed.
				if (ili.CompressedFilename!=null)
					res.Exception = new Exception("Der skete en fejl under importeringen af " + ili.Filename + " fra " + ili.CompressedFilename,ex);
				else
					res.Exception = new Exception("Der skete en fejl under importeringen af " + ili.Filename,ex);
				return res;
			}
			finally 
			{
				// fs stays null if the constructor threw, so this check keeps the finally block
				// from throwing over the original exception.
				if(fs!=null)
					fs.Close();
			}
		}

		/// <summary>
		/// Builds one JournalTransferDataObject from the whole file before anything is sent. A file
		/// with an unknown or malformed element is therefore rejected before any import starts.
		/// After a successful import it refreshes the patient's continuation data.
		/// </summary>
		private static ImportResult ImportFromStream(ImportListItem ili, FileStream fs, JournalImportThreadArgument args)
		{
			
			//-------------------------
			// Result object
			//-------------------------
			ImportResult result = new ImportResult();

			//-------------------------
			// Loading and parsing xml file
			//-------------------------
			XmlTextReader xr = new XmlTextReader(fs);
			// With XmlResolver set to null, neither the reader nor the document fetches external
			// resources, such as DTDs or entities, that the file refers to.
			xr.XmlResolver = null;
			XmlDocument xd = new XmlDocument();
			xd.XmlResolver = null;
			// Load reads the whole file into memory, and malformed XML throws an XmlException
			// here.
			xd.Load(xr);

			JournalTransferDataObject jtdo = new JournalTransferDataObject();
			// The patient comes from the list item's CPR, not from the file, and all lookups below
			// use this value.
			jtdo.PatientID = ili.CPR;
			// Every list is created before dispatch starts, because the Handle methods call Add on
			// them without checking for null.
			jtdo.ForloebList = new System.Collections.ArrayList();
			jtdo.ForloebSymboliseringList = new System.Collections.ArrayList();
			jtdo.InterventionList = new System.Collections.ArrayList();
			jtdo.DiagnoseList = new System.Collections.ArrayList();
			jtdo.IndikationstilknytningList = new System.Collections.ArrayList();
			jtdo.TilstandSpecList = new System.Collections.ArrayList();
			jtdo.AnatomiList = new System.Collections.ArrayList();
			jtdo.AktivitetSpecList = new System.Collections.ArrayList();
			jtdo.IDelingList = new System.Collections.ArrayList();
			jtdo.DiagnoseStatusList = new System.Collections.ArrayList();
			jtdo.DiagnostikNotatList = new System.Collections.ArrayList();
			jtdo.EksternIdList = new System.Collections.ArrayList();
			jtdo.InterventionsstatusList = new System.Collections.ArrayList();
			jtdo.InterventionsresultatList = new System.Collections.ArrayList();
			jtdo.InterventionsnotatList = new System.Collections.ArrayList();
			jtdo.ResultatStatusList = new System.Collections.ArrayList();
			jtdo.RInfoElementList = new System.Collections.ArrayList();
			jtdo.GEpjRettelseList = new System.Collections.ArrayList();
			jtdo.DentistList = new System.Collections.ArrayList();
			jtdo.UsedSKSKodeList = new System.Collections.ArrayList();
			jtdo.County = new System.Collections.ArrayList();

			// Only direct children of the root are read. Text, whitespace and comment nodes are
			// skipped by the XmlElement test.
			foreach(XmlNode child in xd.DocumentElement)
			{
				if(child is XmlElement)
				{
				    // AbstractNode.Read decides the concrete node class from the element, and the
				    // if-chain below routes on that class.
				    AbstractNode node = AbstractNode.Read((XmlElement)child);
					// Afsender elements are accepted but add nothing to the transfer object.
					if(node is Afsender) 
					{
					}
					else if(node is County)
					{
						// Can throw when the file's county equals the patient's home county, which
						// rejects the whole file.
						HandleCounty(jtdo, node);
					}
					else if(node is Forloeb)
					{
						HandleForloeb(jtdo,node);	
					}
					else if(node is ForloebSymbolisering)
					{
						HandleForloebSymbolisering(jtdo,node);
					}
					else if(node is Intervention)
					{
						HandleIntervention(jtdo,node);
					}
					else if(node is Diagnose)
					{
						HandleDiagnose(jtdo,node);
					}
					else if(node is Indikationstilknytning)
					{
						HandleIndikationstilknytning(jtdo,node);
					}
					else if(node is TilstandSpec)
					{
						HandleTilstandSpec(jtdo, node);	
					}
					else if(node is Anatomi)
					{
						HandleAnatomi(jtdo, node);
					}
					else if(node is AktivitetSpec)
					{
						HandleAktivitetSpec(jtdo, node);
					}
					else if(node is IDeling)
					{
						HandleIDeling(jtdo, node);
					}
					else if(node is Diagnosestatus)
					{
						HandleDiagnoseStatus(jtdo, node);
					}
					else if(node is Diagnostiknotat)
					{
						HandleDiagnostiknotat(jtdo, node);
					}
					else if(node is EksternId)
					{
						HandleEksternId(jtdo, node);
					}
					else if(node is Interventionsstatus)
					{
						HandleInterventonstatus(jtdo, node);
					}
					else if(node is Interventionsresultat)
					{
						HandleInterventionsresultat(jtdo, node);
					}
					else if(node is Interventionsnotat)
					{
						HandleInterventionsnotat(jtdo, node);
					}
					else if(node is Resultatstatus)
					{
						HandleResultatstatus(jtdo, node);
					}
					else if(node is RInfoElement)
					{
						HandleRInfoElement(jtdo, node);
					}
					else if(node is GEpjRettelse)
					{
						HandleGEpjRettelse(jtdo, node);
					}
					else if(node is Behandler)
					{
						HandleBehandler(jtdo, node);
					}
					else if(node is StringListType)
					{
						// Any StringListType element is treated as a list of used SKS codes, and
						// several such elements add up in one list.
						HandleUsedSKSList(jtdo, node);
					}
					else 
					{
						// An element type without a handler rejects the whole file. The message
						// names the node class.
						throw new Exception("Ukendt node " + node.GetType().FullName);
					}

				}
			}
			xr.Close();		

			if (jtdo.County.Count>0)
			{
				foreach(CountyDataObject cdo in jtdo.County)
				{
					string countyID=cdo.CountyID;
					string countyName=cdo.CountyName;
					
				}
			}

			// The patient is looked up here because the continuation business manager below needs
			// it.
			PatientObject patient = PatientHelper.GetPatientByCPR(jtdo.PatientID);
			// import specific
			//Check SKS
			TransferDataManager tdm = new TransferDataManager();
			// The codes gathered from the file are sent as a whole. The returned object lists the
			// codes the check reports as missing.
			CheckSKSListDataObject checkSks = new CheckSKSListDataObject();
			checkSks.SKSList = jtdo.UsedSKSKodeList;

			checkSks = tdm.CheckSKS(checkSks);
			// The file is imported only when no code is missing. Otherwise nothing is imported,
			// and the missing codes are returned.
			if(checkSks.SKSList.Count==0) 
			{
				// The dentist check comes after the SKS check. It can add dentists when
				// CreateUsers is set, or stop the import with MissingDentist.
				if(CheckAndCreateDentist(result, jtdo, tdm, args))
				{
					//Import file
					JournalTransferOutcomeDataObject outcome = tdm.Import(jtdo);
			
					//Loop until status has been returned (temporary solution, until performance of import have been improved).
					AwaitImportJob(tdm, jtdo, outcome.JobId);
					// Reached only after AwaitImportJob has returned without throwing.
					result.Type = ImportResultType.Success;

					// Both caches are cleared before the continuation manager is built for the
					// patient, so the manager is created after the caches are emptied.
					PrireRel.CybeTor.Journal.BM.BusinessManagers.ClearCache();
					((DataManagerBase)DataManagerFactory.JournalEntryDataManager).ClearCache();
					ContinuationBusinessManager cbm = PrireRel.CybeTor.Journal.BM.BusinessManagers.continuationBusinessManager(patient);
					// refresh, Edit and Commit run in this order on the same manager.
					cbm.refresh(false);
					cbm.Edit();
					cbm.Commit();
				}
			} 
			else 
			{
				// Type is overwritten here, and the dentist check never runs in this branch.
				result.Type = ImportResultType.MissingSKS;
				foreach(string missing in checkSks.SKSList) 
				{
					result.MissingSKS.Add(missing);
				}
			}
			return result;	
		}

		/// <summary>
		/// Polls the import status for the patient every two seconds and returns once the job with
		/// the given id is no longer reported as being_imported. failed_import throws. Any other
		/// status, or no entry with this id, ends the wait after one pass.
		/// </summary>
		private static void AwaitImportJob(TransferDataManager tdm, JournalTransferDataObject jtdo, string jobId)
		{
			var getStatusRequestObject = new JournalTransferStatusDataObject();
			getStatusRequestObject.PatientID = jtdo.PatientID;

			// Starting with true guarantees at least one status request.
			var wait = true;
			while (wait)
			{
				// Reset at each pass, so only a matching entry with status being_imported keeps
				// the loop going.
				wait = false;

			    // The request carries only the patient id, so the reply can hold jobs of other
			    // imports for the same patient, which are skipped.
			    var jtsdos = tdm.GetJournalImportStatus(getStatusRequestObject);

				foreach(var jtsdo in jtsdos)
				{
					if (jtsdo.jobId.Equals(jobId))
					{
						// Thrown inside ImportFile's try, so the item ends as ExceptionCaught.
						if (jtsdo.status.Equals("failed_import"))
							throw new Exception("Import fejlede.");

						if (jtsdo.status.Equals("being_imported"))
							wait = true;

						if (jtsdo.status.Equals("successful_import"))
							wait = false;

						// Only the first entry with this job id counts.
						break;
					}
				}

				// The sleep also runs after the last pass, so each call blocks for at least two
				// seconds.
				System.Threading.Thread.Sleep(2000);
			}
		}

		/// <summary>
		/// Returns true when the import may go on. It sends the file's dentists to CheckBehandler
		/// and treats the returned list as the dentists that are missing. With CreateUsers set it
		/// creates them and returns true. Otherwise it records them on result and returns false.
		/// </summary>
		private static bool CheckAndCreateDentist(ImportResult result, JournalTransferDataObject jtdo, TransferDataManager tdm, JournalImportThreadArgument args)
		{
			CheckBehandlerDataObject checkBehandler = new CheckBehandlerDataObject();
			checkBehandler.BehandlerList = jtdo.DentistList;
			checkBehandler = tdm.CheckBehandler(checkBehandler);
			if(checkBehandler.BehandlerList.Count==0) 
			{
				return true;
			} 
			else 
			{
				// When dentists are created, result.Type is left unchanged here and is set later
				// by the caller.
				if(args.CreateUsers)
				{
					DataManager dm = DataManagerFactory.DentistDataManager;
					DataList dl = dm.GetDataList();
					// The new ids continue after the highest existing DentistId. For existing ids
					// 3, 7 and 5, mId ends at 7. After the increment, the first new dentist gets 8
					// and the second gets 9. With no existing dentists, numbering starts at 1.
					int mId = 0;
					foreach(DentistObject doo in dl)
					{
						if(doo.DentistId>mId)
						{
							mId = doo.DentistId;
						}
					}
					mId++;

					foreach(DentistObject doo in checkBehandler.BehandlerList)
					{
						// Overwrites any DentistId parsed from the file's BehandlerID, so the
						// created record gets a local id instead.
						doo.DentistId = mId++;
						// Created dentists have an empty login and are inactive.
						doo.LoginId = "";
						doo.IsActive = false;
						dm.Create(doo);
					}
					return true;
				}
				else
				{
					// The missing dentists are added in the order CheckBehandler returned them.
					result.Type = ImportResultType.MissingDentist;
					foreach(DentistObject doo in checkBehandler.BehandlerList) 
					{
						result.MissingDentist.Add(doo);
					}
					return false;
				}
			}
		}

		/// <summary>
		/// Adds the codes one by one. Duplicates, including those from several StringListType
		/// elements, are kept.
		/// </summary>
		private static void HandleUsedSKSList(JournalTransferDataObject jtdo, AbstractNode node)
		{
			foreach(string sks in ((StringListType)node).Value) 
			{
				jtdo.UsedSKSKodeList.Add(sks);
			}
		}

		/// <summary>
		/// Each optional child is copied only when present, so absent values keep the DentistObject
		/// defaults.
		/// </summary>
		private static void HandleBehandler(JournalTransferDataObject jtdo, AbstractNode node)
		{
			Behandler sourceBehandler = (Behandler)node;
			DentistObject behandler = new DentistObject();
			if(sourceBehandler.AuthorizationID!=null) 
			{
				behandler.AuthorizationId = sourceBehandler.AuthorizationID.Value;
			}
			if(sourceBehandler.BehandlerID!=null) 
			{
				// int.Parse throws on a non-numeric id, which rejects the whole file.
				behandler.DentistId = int.Parse(sourceBehandler.BehandlerID.Vaerdi.Value);
			}
			if(sourceBehandler.ErAktiv!=null) 
			{
				// Only the value 1 counts as active. Any other value gives false.
				behandler.IsActive = sourceBehandler.ErAktiv.Value==1;
			}
			if(sourceBehandler.Initialer!=null) 
			{
				behandler.Initials = sourceBehandler.Initialer.Value;
			}
			if(sourceBehandler.LoginID!=null) 
			{
				behandler.LoginId = sourceBehandler.LoginID.Value;
			}
			if(sourceBehandler.Navn!=null) 
			{
				behandler.Name = sourceBehandler.Navn.Value;
			}
			if(sourceBehandler.Note!=null) 
			{
				behandler.Note = sourceBehandler.Note.Value;
			}
			if(sourceBehandler.Type!=null) 
			{
				behandler.Type = sourceBehandler.Type.Value;
			}
			jtdo.DentistList.Add(behandler);
		}

		/// <summary>
		/// The element's ID is stored as KontekstID. Date values are stored as text from
		/// DatoTid.ToString().
		/// </summary>
		private static void HandleGEpjRettelse(JournalTransferDataObject jtdo, AbstractNode node)
		{
			GEpjRettelse sourceGEpjRettelse = (GEpjRettelse)node;
			GEpjRettelseDataObject gEpjRettelse = new GEpjRettelseDataObject();
			if(sourceGEpjRettelse.Besluttet!=null) 
			{
				gEpjRettelse.Besluttet = sourceGEpjRettelse.Besluttet.DatoTid.ToString();
			}
			if(sourceGEpjRettelse.BesluttetAf!=null) 
			{
				gEpjRettelse.BesluttetAf = sourceGEpjRettelse.BesluttetAf.PersonaleID.Vaerdi.Value;
			}
			if(sourceGEpjRettelse.Dokumenteret!=null) 
			{
				gEpjRettelse.Dokumenteret = sourceGEpjRettelse.Dokumenteret.DatoTid.ToString();
			}
			if(sourceGEpjRettelse.DokumenteretAf!=null) 
			{
				gEpjRettelse.DokumenteretAf = sourceGEpjRettelse.DokumenteretAf.PersonaleID.Vaerdi.Value;
			}
			if(sourceGEpjRettelse.EjerArt!=null) 
			{
				gEpjRettelse.EjerArt = sourceGEpjRettelse.EjerArt.TermID.Value;
			}
			if(sourceGEpjRettelse.GEpjRettetFraID!=null) 
			{
				// int.Parse throws on a value that is not a number or does not fit in an int, and
				// the file is then rejected.
				gEpjRettelse.GEpjRettetFraID = int.Parse(sourceGEpjRettelse.GEpjRettetFraID.Vaerdi.Value);
			}
			if(sourceGEpjRettelse.GEpjRettetTilID!=null) 
			{
				gEpjRettelse.GEpjRettetTilID = int.Parse(sourceGEpjRettelse.GEpjRettetTilID.Vaerdi.Value);
			}
			if(sourceGEpjRettelse.ID!=null) 
			{
				gEpjRettelse.KontekstID = int.Parse(sourceGEpjRettelse.ID.Vaerdi.Value);
			}
			jtdo.GEpjRettelseList.Add(gEpjRettelse);
		}

		/// <summary>
		/// Term-valued fields are stored as their TermID value, and id fields are parsed as int.
		/// </summary>
		private static void HandleRInfoElement(JournalTransferDataObject jtdo, AbstractNode node)
		{
			RInfoElement sourceRInfoElement = (RInfoElement)node;
			RInfoElementDataObject rInfoElement = new RInfoElementDataObject();
			if(sourceRInfoElement.ErContainer!=null) 
			{
				rInfoElement.ErContainer = sourceRInfoElement.ErContainer.Value;
			}
			if(sourceRInfoElement.ErStorVaerdi!=null) 
			{
				rInfoElement.ErStorVaerdi = sourceRInfoElement.ErStorVaerdi.Value;
			}
			if(sourceRInfoElement.GEpjInfoID!=null) 
			{
				rInfoElement.GEpjInfoID = int.Parse(sourceRInfoElement.GEpjInfoID.Vaerdi.Value);
			}
			if(sourceRInfoElement.InterventionsresultatID!=null) 
			{
				rInfoElement.InterventionsresultatID = int.Parse(sourceRInfoElement.InterventionsresultatID.Vaerdi.Value);
			}
			if(sourceRInfoElement.Mening!=null) 
			{
				rInfoElement.Mening = sourceRInfoElement.Mening.TermID.Value;
			}
			if(sourceRInfoElement.NullType!=null) 
			{
				rInfoElement.NullType = sourceRInfoElement.NullType.TermID.Value;
			}
			if(sourceRInfoElement.ResultatInfoID!=null) 
			{
				rInfoElement.ResultatInfoID = int.Parse(sourceRInfoElement.ResultatInfoID.Vaerdi.Value);
			}
			if(sourceRInfoElement.StorVaerdi!=null) 
			{
				rInfoElement.StorVaerdi = sourceRInfoElement.StorVaerdi.Value;
			}
			if(sourceRInfoElement.Vaerdi!=null) 
			{
				rInfoElement.Vaerdi = sourceRInfoElement.Vaerdi.Value;
			}
			jtdo.RInfoElementList.Add(rInfoElement);
		}

		/// <summary>
		/// The element's ID is stored as KontekstID, while GEpjID keeps its own field.
		/// </summary>
		private static void HandleResultatstatus(JournalTransferDataObject jtdo, AbstractNode node)
		{
			Resultatstatus sourceResultatstatus = (Resultatstatus)node;
			ResultatStatusDataObject resultatStatus = new ResultatStatusDataObject();
			if(sourceResultatstatus.Afloeser!=null) 
			{
				resultatStatus.Afloeser = int.Parse(sourceResultatstatus.Afloeser.Vaerdi.Value);
			}
			if(sourceResultatstatus.Art!=null) 
			{
				resultatStatus.Art = sourceResultatstatus.Art.TermID.Value;
			}
			if(sourceResultatstatus.Besluttet!=null) 
			{
				resultatStatus.Besluttet = sourceResultatstatus.Besluttet.DatoTid.ToString();
			}
			if(sourceResultatstatus.BesluttetAf!=null) 
			{
				resultatStatus.BesluttetAf = sourceResultatstatus.BesluttetAf.PersonaleID.Vaerdi.Value;
			}
			if(sourceResultatstatus.Dokumenteret!=null) 
			{
				resultatStatus.Dokumenteret = sourceResultatstatus.Dokumenteret.DatoTid.ToString();
			}
			if(sourceResultatstatus.DokumenteretAf!=null) 
			{
				resultatStatus.DokumenteretAf = sourceResultatstatus.DokumenteretAf.PersonaleID.Vaerdi.Value;
			}
			if(sourceResultatstatus.EjerArt!=null) 
			{
				resultatStatus.EjerArt = sourceResultatstatus.EjerArt.TermID.Value;
			}
			if(sourceResultatstatus.Enhed!=null) 
			{
				resultatStatus.Enhed = sourceResultatstatus.Enhed.TermID.Value;
			}
			if(sourceResultatstatus.GEpjID!=null) 
			{
				resultatStatus.GEpjID = int.Parse(sourceResultatstatus.GEpjID.Vaerdi.Value);
			}
			if(sourceResultatstatus.ID!=null) 
			{
				resultatStatus.KontekstID = int.Parse(sourceResultatstatus.ID.Vaerdi.Value);
			}
			if(sourceResultatstatus.Rolle!=null) 
			{
				resultatStatus.Rolle = sourceResultatstatus.Rolle.TermID.Value;
			}
			if(sourceResultatstatus.Aarsag!=null) 
			{
				resultatStatus.Aarsag = sourceResultatstatus.Aarsag.TermID.Value;
			}
			jtdo.ResultatStatusList.Add(resultatStatus);
		}

		/// <summary>
		/// The element's own ID becomes InterventionsnotatID, and its KontekstID child is stored
		/// separately as KontekstID.
		/// </summary>
		private static void HandleInterventionsnotat(JournalTransferDataObject jtdo, AbstractNode node)
		{
			Interventionsnotat sourceInterventionsnotat = (Interventionsnotat)node;
			InterventionsnotatDataObject interventionsnotat = new InterventionsnotatDataObject();
			if(sourceInterventionsnotat.Art!=null) 
			{
				interventionsnotat.Art = sourceInterventionsnotat.Art.TermID.Value;
			}
			if(sourceInterventionsnotat.Beskrivelse!=null) 
			{
				interventionsnotat.Beskrivelse = sourceInterventionsnotat.Beskrivelse.Value;
			}
			if(sourceInterventionsnotat.ID!=null) 
			{
				interventionsnotat.InterventionsnotatID = int.Parse(sourceInterventionsnotat.ID.Vaerdi.Value);
			}
			if(sourceInterventionsnotat.KontekstID!=null) 
			{
				interventionsnotat.KontekstID = int.Parse(sourceInterventionsnotat.KontekstID.Vaerdi.Value);
			}
			jtdo.InterventionsnotatList.Add(interventionsnotat);
		}

		/// <summary>
		/// The element's UdgoerDelresultatAfID child is stored in the UdgoerDelResultatAf field.
		/// </summary>
		private static void HandleInterventionsresultat(JournalTransferDataObject jtdo, AbstractNode node)
		{
			Interventionsresultat sourceInterventionsresultat = (Interventionsresultat)node;
			InterventionsresultatDataObject interventionsresultat = new InterventionsresultatDataObject();
			if(sourceInterventionsresultat.ID!=null) 
			{
				interventionsresultat.InterventionsresultatID = int.Parse(sourceInterventionsresultat.ID.Vaerdi.Value);
			}
			if(sourceInterventionsresultat.InterventionID!=null) 
			{
				interventionsresultat.InterventionID = int.Parse(sourceInterventionsresultat.InterventionID.Vaerdi.Value);
			}
			if(sourceInterventionsresultat.Midlertidig!=null) 
			{
				interventionsresultat.Midlertidig = sourceInterventionsresultat.Midlertidig.Value;
			}
			if(sourceInterventionsresultat.ResType!=null) 
			{
				interventionsresultat.ResType = sourceInterventionsresultat.ResType.TermID.Value;
			}
			if(sourceInterventionsresultat.TopLevelResultatID!=null) 
			{
				interventionsresultat.TopLevelResultatID = int.Parse(sourceInterventionsresultat.TopLevelResultatID.Vaerdi.Value);
			}
			if(sourceInterventionsresultat.UdgoerDelresultatAfID!=null) 
			{
				interventionsresultat.UdgoerDelResultatAf = int.Parse(sourceInterventionsresultat.UdgoerDelresultatAfID.Vaerdi.Value);
			}
			jtdo.InterventionsresultatList.Add(interventionsresultat);
		}

		/// <summary>
		/// The element's ID becomes KontekstID. UdfoerendeEnhed is parsed as an int, while
		/// UdfoerLokation keeps its TermID value.
		/// </summary>
		private static void HandleInterventonstatus(JournalTransferDataObject jtdo, AbstractNode node)
		{
			Interventionsstatus sourceInterventionsstatus = (Interventionsstatus)node;
			InterventionsstatusDataObject interventionsstatus = new InterventionsstatusDataObject();
			if(sourceInterventionsstatus.Afloeser!=null) 
			{
				interventionsstatus.Afloeser = int.Parse(sourceInterventionsstatus.Afloeser.Vaerdi.Value);
			}
			if(sourceInterventionsstatus.Art!=null) 
			{
				interventionsstatus.Art = sourceInterventionsstatus.Art.TermID.Value;
			}
			if(sourceInterventionsstatus.Besluttet!=null) 
			{
				interventionsstatus.Besluttet = sourceInterventionsstatus.Besluttet.DatoTid.ToString();
			}
			if(sourceInterventionsstatus.BesluttetAf!=null) 
			{
				interventionsstatus.BesluttetAf = sourceInterventionsstatus.BesluttetAf.PersonaleID.Vaerdi.Value;
			}
			if(sourceInterventionsstatus.Dokumenteret!=null) 
			{
				interventionsstatus.Dokumenteret = sourceInterventionsstatus.Dokumenteret.DatoTid.ToString();
			}
			if(sourceInterventionsstatus.DokumenteretAf!=null) 
			{
				interventionsstatus.DokumenteretAf = sourceInterventionsstatus.DokumenteretAf.PersonaleID.Vaerdi.Value;
			}
			if(sourceInterventionsstatus.EjerArt!=null) 
			{
				interventionsstatus.EjerArt = sourceInterventionsstatus.EjerArt.TermID.Value;
			}
			if(sourceInterventionsstatus.ForventetStart!=null) 
			{
				interventionsstatus.ForventetStart = sourceInterventionsstatus.ForventetStart.DatoTid.ToString();
			}
			if(sourceInterventionsstatus.ForventetVarighed!=null) 
			{
				// Only the Sekunder part of the duration is kept, converted to int by an explicit
				// cast.
				interventionsstatus.ForventetVarighed = (int)sourceInterventionsstatus.ForventetVarighed.Sekunder.Value;
			}
			if(sourceInterventionsstatus.GEpjID!=null) 
			{
				interventionsstatus.GEpjID = int.Parse(sourceInterventionsstatus.GEpjID.Vaerdi.Value);
			}
			if(sourceInterventionsstatus.ID!=null) 
			{
				interventionsstatus.KontekstID = int.Parse(sourceInterventionsstatus.ID.Vaerdi.Value);
			}
			if(sourceInterventionsstatus.NumeriskPrioritet!=null) 
			{
				interventionsstatus.NumeriskPrioritet = sourceInterventionsstatus.NumeriskPrioritet.Value;
			}
			if(sourceInterventionsstatus.Prioritet!=null) 
			{
				interventionsstatus.Prioritet = sourceInterventionsstatus.Prioritet.TermID.Value;
			}
			if(sourceInterventionsstatus.UdfoerendeEnhed!=null) 
			{
				interventionsstatus.UdfoerendeEnhed = int.Parse(sourceInterventionsstatus.UdfoerendeEnhed.Vaerdi.Value);
			}
			if(sourceInterventionsstatus.UdfoerLokation!=null) 
			{
				interventionsstatus.UdfoerLokation = sourceInterventionsstatus.UdfoerLokation.TermID.Value;
			}
			if(sourceInterventionsstatus.Aarsag!=null) 
			{
				interventionsstatus.Aarsag = sourceInterventionsstatus.Aarsag.TermID.Value;
			}
			jtdo.InterventionsstatusList.Add(interventionsstatus);
		}

		/// <summary>
		/// Both Domaene and EksternID are stored as TermID values. LokalNumID is converted to int
		/// by an explicit cast.
		/// </summary>
		private static void HandleEksternId(JournalTransferDataObject jtdo, AbstractNode node)
		{
			EksternId sourceEksternId = (EksternId)node;
			EksternIdDataObject eksternId = new EksternIdDataObject();
			if(sourceEksternId.Domaene!=null) 
			{
				eksternId.Domaene = sourceEksternId.Domaene.TermID.Value;
			}
			if(sourceEksternId.EksternID!=null) 
			{
				eksternId.EksternID = sourceEksternId.EksternID.TermID.Value;
			}
			if(sourceEksternId.LokalNumID!=null) 
			{
				eksternId.LokalNumID = (int)sourceEksternId.LokalNumID.Value;
			}
			if(sourceEksternId.LokalStrID!=null) 
			{
				eksternId.LokalStrID = sourceEksternId.LokalStrID.Value;
			}
			jtdo.EksternIdList.Add(eksternId);
		}

		
		/// <summary>
		/// Rejects the file when its county id equals the patient's home county code, compared as
		/// strings. A County without a CountyID skips the check and is still added.
		/// </summary>
		private static void HandleCounty(JournalTransferDataObject jtdo, AbstractNode node)
		{
			County sourceCounty = (County)node;
			CountyDataObject county = new CountyDataObject();
			if(sourceCounty.Vaerdi!=null) 
			{
				county.CountyName = sourceCounty.Vaerdi.Value;
			}
			if(sourceCounty.CountyID!=null) 
			{
				county.CountyID = sourceCounty.CountyID.Value;
			}

			// The patient is looked up again for every County element.
			PatientObject patient = PatientHelper.GetPatientByCPR(jtdo.PatientID);
			if (county.CountyID!=null)
			{
				if (county.CountyID.Equals(patient.HomeCountyCode.ToString()))
				{
					throw new Exception("Det er ikke muligt at importere til samme kommune som patienten kommer fra");
				}
			}
			jtdo.County.Add(county);
		}

		/// <summary>
		/// The element's ID becomes DiagnostikNotatID, and its KontekstID child becomes KontekstID.
		/// </summary>
		private static void HandleDiagnostiknotat(JournalTransferDataObject jtdo, AbstractNode node)
		{
			Diagnostiknotat sourceDiagnostiknotat = (Diagnostiknotat)node;
			DiagnostikNotatDataObject diagnostiknotat = new DiagnostikNotatDataObject();
			if(sourceDiagnostiknotat.Beskrivelse!=null) 
			{
				diagnostiknotat.Beskrivelse = sourceDiagnostiknotat.Beskrivelse.Value;
			}
			if(sourceDiagnostiknotat.ID!=null) 
			{
				diagnostiknotat.DiagnostikNotatID = int.Parse(sourceDiagnostiknotat.ID.Vaerdi.Value);
			}
			if(sourceDiagnostiknotat.KontekstID!=null) 
			{
				diagnostiknotat.KontekstID = int.Parse(sourceDiagnostiknotat.KontekstID.Vaerdi.Value);
			}
			jtdo.DiagnostikNotatList.Add(diagnostiknotat);
		}

		/// <summary>
		/// The element's ID becomes KontekstID.
		/// </summary>
		private static void HandleDiagnoseStatus(JournalTransferDataObject jtdo, AbstractNode node)
		{
			Diagnosestatus sourceDiagnosestatus = (Diagnosestatus)node;
			DiagnoseStatusDataObject diagnoseStatus = new DiagnoseStatusDataObject();
			if(sourceDiagnosestatus.Afloeser!=null) 
			{
				diagnoseStatus.Afloeser = int.Parse(sourceDiagnosestatus.Afloeser.Vaerdi.Value);
			}
			if(sourceDiagnosestatus.Art!=null) 
			{
				diagnoseStatus.Art = sourceDiagnosestatus.Art.TermID.Value;
			}
			if(sourceDiagnosestatus.Besluttet!=null) 
			{
				diagnoseStatus.Besluttet = sourceDiagnosestatus.Besluttet.DatoTid.ToString();
			}
			if(sourceDiagnosestatus.BesluttetAf!=null) 
			{
				diagnoseStatus.BesluttetAf = sourceDiagnosestatus.BesluttetAf.PersonaleID.Vaerdi.Value;
			}
			if(sourceDiagnosestatus.Dokumenteret!=null) 
			{
				diagnoseStatus.Dokumenteret = sourceDiagnosestatus.Dokumenteret.DatoTid.ToString();
			}
			if(sourceDiagnosestatus.DokumenteretAf!=null) 
			{
				diagnoseStatus.DokumenteretAf = sourceDiagnosestatus.DokumenteretAf.PersonaleID.Vaerdi.Value;
			}
			if(sourceDiagnosestatus.EjerArt!=null) 
			{
				diagnoseStatus.EjerArt = sourceDiagnosestatus.EjerArt.TermID.Value;
			}
			if(sourceDiagnosestatus.GEpjID!=null) 
			{
				diagnoseStatus.GEpjID = int.Parse(sourceDiagnosestatus.GEpjID.Vaerdi.Value);
			}
			if(sourceDiagnosestatus.ID!=null) 
			{
				diagnoseStatus.KontekstID = int.Parse(sourceDiagnosestatus.ID.Vaerdi.Value);
			}
			if(sourceDiagnosestatus.Prioritet!=null) 
			{
				// Prioritet takes Value directly, unlike Art, EjerArt and Aarsag, which take
				// TermID.Value.
				diagnoseStatus.Prioritet = sourceDiagnosestatus.Prioritet.Value;
			}
			if(sourceDiagnosestatus.Aarsag!=null) 
			{
				diagnoseStatus.Aarsag = sourceDiagnosestatus.Aarsag.TermID.Value;
			}
			jtdo.DiagnoseStatusList.Add(diagnoseStatus);
		}

		/// <summary>
		/// Links two interventions. Both ids are optional and parsed as int when present.
		/// </summary>
		private static void HandleIDeling(JournalTransferDataObject jtdo, AbstractNode node)
		{
			IDeling sourceIDeling = (IDeling)node;
			IDelingDataObject iDeling = new IDelingDataObject();
			if(sourceIDeling.DelAfInterventionID!=null) 
			{
				iDeling.DelAfInterventionID = int.Parse(sourceIDeling.DelAfInterventionID.Vaerdi.Value);
			}
			if(sourceIDeling.InterventionID!=null) 
			{
				iDeling.InterventionID = int.Parse(sourceIDeling.InterventionID.Vaerdi.Value);
			}
			jtdo.IDelingList.Add(iDeling);
		}

		/// <summary>
		/// Lokalisation is parsed as an int id, and the other term fields are stored as TermID
		/// values.
		/// </summary>
		private static void HandleAktivitetSpec(JournalTransferDataObject jtdo, AbstractNode node)
		{
			AktivitetSpec sourceAktivitetSpec = (AktivitetSpec)node;
			AktivitetSpecDataObject aktivitetSpec = new AktivitetSpecDataObject();
			if(sourceAktivitetSpec.AktivitetSpecID!=null) 
			{
				aktivitetSpec.AktivitetsSpecID = int.Parse(sourceAktivitetSpec.AktivitetSpecID.Vaerdi.Value);
			}
			if(sourceAktivitetSpec.Benaevnelse!=null) 
			{
				aktivitetSpec.Benaevnelse = sourceAktivitetSpec.Benaevnelse.TermID.Value;
			}
			if(sourceAktivitetSpec.Lokalisation!=null) 
			{
				aktivitetSpec.Lokalisation = int.Parse(sourceAktivitetSpec.Lokalisation.Vaerdi.Value);
			}
			if(sourceAktivitetSpec.Morfologi!=null) 
			{
				aktivitetSpec.Morfologi = sourceAktivitetSpec.Morfologi.TermID.Value;
			}
			if(sourceAktivitetSpec.Observationsemne!=null) 
			{
				aktivitetSpec.Observationsemne = sourceAktivitetSpec.Observationsemne.TermID.Value;
			}
			if(sourceAktivitetSpec.Proevemateriale!=null) 
			{
				aktivitetSpec.Proevemateriale = sourceAktivitetSpec.Proevemateriale.TermID.Value;
			}
			jtdo.AktivitetSpecList.Add(aktivitetSpec);
		}

		/// <summary>
		/// Only AnatomiID is numeric. Fokus and Lateralitet are stored as TermID values.
		/// </summary>
		private static void HandleAnatomi(JournalTransferDataObject jtdo, AbstractNode node)
		{
			Anatomi sourceAnatomi = (Anatomi)node;
			AnatomiDataObject anatomi = new AnatomiDataObject();
			if(sourceAnatomi.AnatomiID!=null) 
			{
				anatomi.AnatomiID = int.Parse(sourceAnatomi.AnatomiID.Vaerdi.Value);
			}
			if(sourceAnatomi.Fokus!=null) 
			{
				anatomi.Fokus = sourceAnatomi.Fokus.TermID.Value;
			}
			if(sourceAnatomi.Lateralitet!=null) 
			{
				anatomi.Lateralitet = sourceAnatomi.Lateralitet.TermID.Value;
			}
			jtdo.AnatomiList.Add(anatomi);
		}

		/// <summary>
		/// Lokalisation and TilstandSpecID are parsed as ints, and every other field takes its
		/// TermID value.
		/// </summary>
		private static void HandleTilstandSpec(JournalTransferDataObject jtdo, AbstractNode node)
		{
			TilstandSpec sourceTilstandSpec = (TilstandSpec)node;
			TilstandSpecDataObject tilstandSpec = new TilstandSpecDataObject();
			if(sourceTilstandSpec.Aktualitet!=null) 
			{
				tilstandSpec.Aktualitet = sourceTilstandSpec.Aktualitet.TermID.Value;
			}
			if(sourceTilstandSpec.Benaevnelse!=null) 
			{
				tilstandSpec.Benaevnelse = sourceTilstandSpec.Benaevnelse.TermID.Value;
			}
			if(sourceTilstandSpec.Lokalisation!=null) 
			{
				tilstandSpec.Lokalisation = int.Parse(sourceTilstandSpec.Lokalisation.Vaerdi.Value);
			}
			if(sourceTilstandSpec.Morfologi!=null) 
			{
				tilstandSpec.Morfologi = sourceTilstandSpec.Morfologi.TermID.Value;
			}
			if(sourceTilstandSpec.PatologiskProces!=null) 
			{
				tilstandSpec.PatologiskProces = sourceTilstandSpec.PatologiskProces.TermID.Value;
			}
			if(sourceTilstandSpec.Stadium!=null) 
			{
				tilstandSpec.Stadium = sourceTilstandSpec.Stadium.TermID.Value;
			}
			if(sourceTilstandSpec.Svaerhedsgrad!=null) 
			{
				tilstandSpec.Svaerhedsgrad = sourceTilstandSpec.Svaerhedsgrad.TermID.Value;
			}
			if(sourceTilstandSpec.Sygdomsudvikling!=null) 
			{
				tilstandSpec.Sygdomsudvikling = sourceTilstandSpec.Sygdomsudvikling.TermID.Value;
			}
			if(sourceTilstandSpec.TilstandSpecID!=null) 
			{
				tilstandSpec.TilstandSpecID = int.Parse(sourceTilstandSpec.TilstandSpecID.Vaerdi.Value);
			}
			if(sourceTilstandSpec.UdloesendeAgens!=null) 
			{
				tilstandSpec.UdloesendeAgens = sourceTilstandSpec.UdloesendeAgens.TermID.Value;
			}
			jtdo.TilstandSpecList.Add(tilstandSpec);
		}

		/// <summary>
		/// Links one diagnosis to one intervention by their parsed ids.
		/// </summary>
		private static void HandleIndikationstilknytning(JournalTransferDataObject jtdo, AbstractNode node)
		{
			Indikationstilknytning sourceIndikationstilknytning = (Indikationstilknytning)node;
			IndikationstilknytningDataObject indikationstilknytning = new IndikationstilknytningDataObject();
			if(sourceIndikationstilknytning.DiagnoseID!=null) 
			{
				indikationstilknytning.DiagnoseID = int.Parse(sourceIndikationstilknytning.DiagnoseID.Vaerdi.Value);
			}
			if(sourceIndikationstilknytning.InterventionID!=null) 
			{
				indikationstilknytning.InterventionID = int.Parse(sourceIndikationstilknytning.InterventionID.Vaerdi.Value);
			}
			jtdo.IndikationstilknytningList.Add(indikationstilknytning);
		}

		/// <summary>
		/// Art is parsed from Vaerdi as an int here, not taken from a TermID.
		/// </summary>
		private static void HandleDiagnose(JournalTransferDataObject jtdo, AbstractNode node)
		{
			Diagnose sourceDiagnose = (Diagnose)node;
			DiagnoseDataObject diagnose = new DiagnoseDataObject();
			if(sourceDiagnose.Art!=null) 
			{
				diagnose.Art = int.Parse(sourceDiagnose.Art.Vaerdi.Value);
			}
			if(sourceDiagnose.ID!=null) 
			{
				diagnose.DiagnoseID = int.Parse(sourceDiagnose.ID.Vaerdi.Value);
			}
			if(sourceDiagnose.UdgoererDelDiagnoseAf!=null) 
			{
				diagnose.UdgoererDelDiagnoseAf = int.Parse(sourceDiagnose.UdgoererDelDiagnoseAf.Vaerdi.Value);
			}
			jtdo.DiagnoseList.Add(diagnose);
		}

		/// <summary>
		/// Copies only the children that are present. Ids and RepType are parsed with int.Parse,
		/// and RepAntal and RepPeriode are cast to int.
		/// </summary>
		private static void HandleIntervention(JournalTransferDataObject jtdo, AbstractNode node)
		{
			Intervention sourceIntervention = (Intervention)node;
			InterventionDataObject intervention = new InterventionDataObject();
			if(sourceIntervention.Art!=null) 
			{
				intervention.Art = int.Parse(sourceIntervention.Art.Vaerdi.Value);
			}
			if(sourceIntervention.BatchNummerBiologiskProdukt!=null) 
			{
				intervention.BatchNummerBiologiskProdukt = sourceIntervention.BatchNummerBiologiskProdukt.TermID.Value;
			}
			if(sourceIntervention.Betingelse!=null) 
			{
				intervention.Betingelse = sourceIntervention.Betingelse.Value;
			}
			if(sourceIntervention.FaktiskAdministrationsMaade!=null) 
			{
				intervention.FaktiskAdministrationsMaade = sourceIntervention.FaktiskAdministrationsMaade.TermID.Value;
			}
			if(sourceIntervention.FaktiskAdministrationsVej!=null) 
			{
				intervention.FaktiskAdministrationsVej = sourceIntervention.FaktiskAdministrationsVej.TermID.Value;
			}
			if(sourceIntervention.FaktiskDosisHastighedEnhed!=null) 
			{
				intervention.FaktiskDosisHastighedEnhed = sourceIntervention.FaktiskDosisHastighedEnhed.TermID.Value;
			}
			if(sourceIntervention.FaktiskDosisHastighedVaerdi!=null) 
			{
				intervention.FaktiskDosisHastighedVaerdi = sourceIntervention.FaktiskDosisHastighedVaerdi.Value;
			}
			if(sourceIntervention.FaktiskDosisMaengdeEnhed!=null) 
			{
				intervention.FaktiskDosisMaengdeEnhed = sourceIntervention.FaktiskDosisMaengdeEnhed.TermID.Value;
			}
			if(sourceIntervention.FaktiskDosisMaengdeVaerdi!=null) 
			{
				intervention.FaktiskDosisMaengdeVaerdi = sourceIntervention.FaktiskDosisMaengdeVaerdi.Value;
			}
			if(sourceIntervention.FaktiskMedicin!=null) 
			{
				intervention.FaktiskMedicin = sourceIntervention.FaktiskMedicin.TermID.Value;
			}
			if(sourceIntervention.FaktiskSelvAdministration!=null) 
			{
				intervention.FaktiskSelvAdministration = sourceIntervention.FaktiskSelvAdministration.Value;
			}
			if(sourceIntervention.ID!=null) 
			{
				intervention.InterventionID = int.Parse(sourceIntervention.ID.Vaerdi.Value);
			}
			if(sourceIntervention.MedicinblandingID!=null) 
			{
				intervention.MedicinblandingID = int.Parse(sourceIntervention.MedicinblandingID.Vaerdi.Value);
			}
			if(sourceIntervention.RepAntal!=null) 
			{
				intervention.RepAntal = (int)sourceIntervention.RepAntal.Value;
			}
			if(sourceIntervention.RepPeriode!=null) 
			{
				// Only the Sekunder part of the repetition period is kept.
				intervention.RepPeriode = (int)sourceIntervention.RepPeriode.Sekunder.Value;
			}
			if(sourceIntervention.RepType!=null) 
			{
				intervention.RepType = int.Parse(sourceIntervention.RepType.Vaerdi.Value);
			}

			jtdo.InterventionList.Add(intervention);
		}

		/// <summary>
		/// Both ids are read without null checks, so an element that lacks either child throws and
		/// the whole file is rejected.
		/// </summary>
		private static void HandleForloebSymbolisering(JournalTransferDataObject jtdo, AbstractNode node)
		{
			ForloebSymbolisering sourceForloebSymbolisering = (ForloebSymbolisering)node;
			ForloebSymboliseringDataObject forloebSymbolisering = new ForloebSymboliseringDataObject();
			forloebSymbolisering.DiagnoseID = int.Parse(sourceForloebSymbolisering.DiagnoseID.Vaerdi.Value);
			forloebSymbolisering.ForloebID = int.Parse(sourceForloebSymbolisering.ForloebID.Vaerdi.Value);
			jtdo.ForloebSymboliseringList.Add(forloebSymbolisering);
		}

		/// <summary>
		/// ID and PatientID are read without null checks and so must be present in every Forloeb
		/// element.
		/// </summary>
		private static void HandleForloeb(JournalTransferDataObject jtdo, AbstractNode node)
		{
			Forloeb sourceForloeb = (Forloeb)node;
			ForloebDataObject forloeb = new ForloebDataObject();
			forloeb.ForloebID = int.Parse(sourceForloeb.ID.Vaerdi.Value);
			// The PatientID read from the element is stored as given and is not compared with the
			// list item's CPR.
			forloeb.PatientID = sourceForloeb.PatientID.Vaerdi.Value;
			jtdo.ForloebList.Add(forloeb);
		}
		#endregion
	}
}
