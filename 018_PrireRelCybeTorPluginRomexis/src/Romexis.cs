/*
 * Adds a patient menu command that opens the current patient in the external application through
 * PmBridge. Execute stores the patient data in fields, runs RomexisThread on a
 * single-threaded-apartment thread and waits for it, so the call returns only when the work is
 * done. The thread loads the bridge, starts and maximizes the application, selects the patient and
 * then updates or inserts them. It shows errors in message boxes and does not pass them on to the
 * caller.
 */
using System;
using System.Threading;
using System.Reflection;

using log4net;
using System.Windows.Forms;
using PrireRel.CybeTor;

namespace PrireRel.CybeTor.Plugin.Romexis
{
	public class Romexis :  BasePatientPlugin
	{		
		static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		private string PatientId_;
		private string FirstName_;
		private string LastName_;
		
		/// <summary>
		/// Created along with the plugin, so the registry lookup for the library path runs once per
		/// plugin instance.
		/// </summary>
		private PmBridge PmBridge_ = new PmBridge();
		
		private Mutex Mutex_;

		public Romexis()
		{			
		}
		
		private void RomexisThread()
		{			
			// The mutex is held for the whole bridge exchange and released in the finally block.
			Mutex_.WaitOne();

			try 
			{
				PmBridge_.LoadLibrary();

				PmBridge_.Start();
				PmBridge_.Maximize();

				// PatientId_ needs at least ten characters or Substring throws, which the general
				// handler reports; 1234567890 becomes 123456-7890.
				string cpr = PatientId_.Substring(0, 6) + "-" + PatientId_.Substring(6, 4);

				// The plain id is tried first, then the dashed form. A record found either way is
				// updated under the form that matched, and a new patient is inserted with the
				// plain id only when both lookups miss.
				if (!PmBridge_.SelectPatient(PatientId_))
				{
					if (!PmBridge_.SelectPatient(cpr))
					{
						PmBridge_.InsertPatient(PatientId_, FirstName_, LastName_, "Behandler");
					}
					else 
					{
						PmBridge_.UpdatePatient(cpr, FirstName_, LastName_, "Behandler");
					}
				}
				else 
				{
					PmBridge_.UpdatePatient(PatientId_, FirstName_, LastName_, "Behandler");
				}
			}
			catch (PmBridgeException exc) 
			{
				log.Error("PmBridgeException error", exc);
				MessageBox.Show("Fejl under opstarten af Romexis:\n\r" + exc.Message + "\n\r\n\rKontakt din lokale system administrator.", "TMTandpleje: Romexis Error 1", MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
            catch (Exception exc) 
			{
				log.Error("Romexis general error", exc);
				MessageBox.Show("Ukendt exception under start af Romexis: " + exc.Message + "\n\rKontakt din lokale system administrator.", "TMTandpleje: Romexis Error 2", MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
			finally
			{
				// Runs after success or any caught error, so each path unloads the library and
				// releases the mutex.
				PmBridge_.FreeLibrary();

				Mutex_.ReleaseMutex();
			}
		}
					
		/// <summary>
		/// Always returns null; the worker thread handles its own errors, so this catch covers only
		/// creating, starting or joining the thread.
		/// </summary>
		public override object Execute(string PatientId, string FirstName, string LastName)
		{
			try 
			{
				Mutex_ = new Mutex();
				this.PatientId_ = PatientId;
				this.FirstName_ = FirstName;
				this.LastName_ = LastName;
				
				Thread thread = new Thread(new ThreadStart(RomexisThread));
				// The apartment state can be set only before Start, and TrySetApartmentState
				// returns false if the request cannot be applied.
				thread.TrySetApartmentState(ApartmentState.STA);
				thread.Start();
				thread.Join();
			}
			catch (Exception exc) 
			{
				log.Error("Exception while starting Romexis thread.", exc);
				MessageBox.Show("Ukendt exception under start af Romexis tråd: " + exc.Message + "\n\rKontakt din lokale system administrator", "TMTandpleje", MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
			return null;
		}

		public override string GetMenuName() 
		{
			// The ampersand marks R as the menu item's keyboard access key.
			return "Åbn i &Romexis";
		}
		
	}
}
