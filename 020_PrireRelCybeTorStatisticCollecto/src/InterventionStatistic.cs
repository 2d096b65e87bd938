/*
 * Writes interventions to the interventionStat table as a monthly statistic, one row per
 * intervention for each consecutive tooth or region it touches. For each patient, processPatient
 * opens its own destination connection, builds a prepared parameterized INSERT and fills the
 * patient-level parameters once. For each intervention that is not in ignoreSKS and has a status
 * from getLatestInterventionStatusInMonth, it then fills the intervention-level parameters and
 * inserts. Locations are grouped by consecutive focus, with surface flags flade1 to flade5 set per
 * group. initDatabaseSQL supplies a table definition holding every column the insert names.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Xml.XPath;
using PrireRel.CybeTor.Clinic.DL;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Patient.DL;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.BM.Model.Status;
using PrireRel.Framework;
using PrireRel.Data;
using PrireRel.Configuration;

namespace PrireRel.CybeTor.StatisticCollector {
	class InterventionStatistic : AbstractStatisticPlugin
	{
		#region public override properties
		public override string longname {
			get { return "Interventions statistik pr måned"; }
		}
		
		public override string description {
			get { return "Månedelig statistik for interventioner.";	}
		}
		
		public override string tablesInStatistic {
			get { return "interventionStat"; }
		}
		
		public override int majorversion {
			get { return 2; }
		}
		
		public override int minorversion {
			get { return 0; }
		}
		/// <summary>
		/// Passes the run date to clearOldData; that call is the only work this plugin does in
		/// before.
		/// </summary>
		public override void before(DateTime date) {
			clearOldData (date);
		}

		#endregion
		#region private methods
		private System.Data.SqlClient.SqlCommand prepareStatements(System.Data.SqlClient.SqlCommand mySqlCommand)
		{

			try {
				// aar, maaned and dag are not passed in but derived by DATEPART from @tidsstempel,
				// and foedselsaar is derived from @foedselsdato, so those two parameters fill four
				// columns. Every @name in this text must match a parameter added below.
				mySqlCommand.CommandText = "INSERT INTO interventionStat (begreb, aar, maaned, dag, tidsstempel, behandlerid, behandler, klinik, klinikid, kommunekode, cpr, foedselsaar, tand, region,patientstatus, "
					+ "skolekode, skoledistrikt, status, flade1, flade2, flade3, flade4, flade5, statuskode, stamklinik, stamklinikid,ortoklinik, ortoklinikid) " 
					+ " VALUES (@begreb, DATEPART(year, @tidsstempel), DATEPART(month,@tidsstempel), DATEPART(day, @tidsstempel), @tidsstempel, @behandlerid, @behandler, @klinik, @klinikid, @kommunekode, @cpr, DATEPART( year, @foedselsdato), @tand, @region,"
					+ "@patientstatus, @skolekode, @skoledistrikt, @status, @flade1, @flade2, @flade3, @flade4, @flade5, @statuskode, @stamklinik, @stamklinikid, @ortoklinik, @ortoklinikid)";

				// Each variable-length parameter gets an explicit size because SqlCommand.Prepare
				// requires sizes for them. @cpr is limited to 10 characters and @tand to 4,
				// matching the cpr and tand columns.
				mySqlCommand.Parameters.Add("@begreb", SqlDbType.VarChar, 255);
				mySqlCommand.Parameters.Add("@tidsstempel", SqlDbType.DateTime);
				mySqlCommand.Parameters.Add("@behandlerid", SqlDbType.Int);
				mySqlCommand.Parameters.Add("@behandler", SqlDbType.VarChar, 255);
				mySqlCommand.Parameters.Add("@klinik", SqlDbType.VarChar, 255);
				mySqlCommand.Parameters.Add("@klinikid", SqlDbType.Int);
				mySqlCommand.Parameters.Add("@kommunekode", SqlDbType.Int);
				mySqlCommand.Parameters.Add("@foedselsdato", SqlDbType.DateTime);
				mySqlCommand.Parameters.Add("@cpr", SqlDbType.VarChar, 10);
				mySqlCommand.Parameters.Add("@tand", SqlDbType.Char, 4);
				mySqlCommand.Parameters.Add("@region", SqlDbType.VarChar, 255);
				mySqlCommand.Parameters.Add("@flade1", SqlDbType.Int);
				mySqlCommand.Parameters.Add("@flade2", SqlDbType.Int);
				mySqlCommand.Parameters.Add("@flade3", SqlDbType.Int);
				mySqlCommand.Parameters.Add("@flade4", SqlDbType.Int);
				mySqlCommand.Parameters.Add("@flade5", SqlDbType.Int);
				mySqlCommand.Parameters.Add("@patientstatus", SqlDbType.VarChar, 255);
				mySqlCommand.Parameters.Add("@skolekode", SqlDbType.Int);
				mySqlCommand.Parameters.Add("@skoledistrikt", SqlDbType.Int);
				mySqlCommand.Parameters.Add("@stamklinik", SqlDbType.VarChar, 255);
				mySqlCommand.Parameters.Add("@stamklinikid", SqlDbType.Int);
				mySqlCommand.Parameters.Add("@ortoklinik", SqlDbType.VarChar, 255);
				mySqlCommand.Parameters.Add("@ortoklinikid", SqlDbType.Int);
				mySqlCommand.Parameters.Add("@status", SqlDbType.VarChar, 255);
				mySqlCommand.Parameters.Add("@statuskode", SqlDbType.VarChar, 255);

				// Prepare needs the command's connection to be open, which is why processPatient
				// assigns the opened connection before calling this method.
				mySqlCommand.Prepare();
			}
			catch (System.Data.SqlClient.SqlException sqlException) {
				// A failure here is only logged, one entry per SQL error, and the command is still
				// returned, so the caller carries on with it.
				for(int i=0; i < sqlException.Errors.Count; i++)
				{
					log.Error(longname + " : Insert diagnose : " + "Index #" + i + "\n" +
					"Message: " + sqlException.Errors[i].Message + "\n" +
					"LineNumber: " + sqlException.Errors[i].LineNumber + "\n" +
					"Source: " + sqlException.Errors[i].Source + "\n" +
					"Procedure: " + sqlException.Errors[i].Procedure + "\n" );
				}
			}
			return mySqlCommand;
			
		}

		#endregion

		#region run*

		public override int runWeek(DateTime week) {
			throw new System.NotImplementedException();
		}
		public override int runDay(DateTime month) {
			throw new System.NotImplementedException();
		}

		/// <summary>
		/// Creates and opens a fresh connection and command per patient and closes the connection
		/// at the end. Patient-level parameter values set here stay in place for every row inserted
		/// for that patient.
		/// </summary>
		protected override void processPatient(ContinuationBusinessManager cbm, PatientObject patient, DateTime date)
		{
			PrireRel.General.ClinicObject preferredClinic = null;
            SqlConnection destinationDB = new SqlConnection();
			// Open destination DB connection
			destinationDB.ConnectionString = destinationDbURL();
			destinationDB.Open();
			
			// Setting up prepared statements for SQL inserts
			SqlCommand mySqlCommandDestination = new SqlCommand();
			
			// Make sure to use a connection that is open.
			mySqlCommandDestination.Connection = destinationDB;
			// The connection must already be assigned and open at this point for Prepare to
			// succeed.
			mySqlCommandDestination = prepareStatements(mySqlCommandDestination);
			
			
			DiagnoseCollection diagnoseList = cbm.Diagnoses;
			InterventionCollection interventionList = cbm.Interventions;

			#region Statistics of diagnoses and interventions
			
			updateStatus("Processing patient " + patient.PatientId + " - " +patient.Firstname + " " + patient.Lastname);
			try
			{
				// calculating parameters
				mySqlCommandDestination.Parameters["@stamklinik"].IsNullable = true;
				mySqlCommandDestination.Parameters["@stamklinik"].Value = DBNull.Value;
				mySqlCommandDestination.Parameters["@stamklinikid"].IsNullable = true;
				mySqlCommandDestination.Parameters["@stamklinikid"].Value = DBNull.Value;
				// The clinic id is stored even when the lookup finds no clinic; in that case the
				// name column stays null.
				if (patient.PreferredDentalClinicid!=null)
				{
					mySqlCommandDestination.Parameters["@stamklinikid"].Value = patient.PreferredDentalClinicid.Value;
					mySqlCommandDestination.Parameters["@stamklinikid"].IsNullable = false;
					preferredClinic = DataManagerFactory.ClinicDataManager.GetObjectByID("" + patient.PreferredDentalClinicid.Value) as PrireRel.General.ClinicObject;
					if (preferredClinic != null)
					{
						mySqlCommandDestination.Parameters["@stamklinik"].Value = preferredClinic.Name;
						mySqlCommandDestination.Parameters["@stamklinik"].IsNullable = false;
					}
				}

				mySqlCommandDestination.Parameters["@ortoklinik"].IsNullable = true;
				mySqlCommandDestination.Parameters["@ortoklinik"].Value = DBNull.Value;
				mySqlCommandDestination.Parameters["@ortoklinikid"].IsNullable = true;
				mySqlCommandDestination.Parameters["@ortoklinikid"].Value = DBNull.Value;
				if (patient.PreferredOrthoClinicid!=null)
				{
					mySqlCommandDestination.Parameters["@ortoklinikid"].IsNullable = false;
					mySqlCommandDestination.Parameters["@ortoklinikid"].Value = patient.PreferredOrthoClinicid.Value;
					// preferredClinic is reused for the orthodontic lookup. Only its Name is read,
					// right after each lookup, so no earlier value is carried over.
					preferredClinic = DataManagerFactory.ClinicDataManager.GetObjectByID("" + patient.PreferredOrthoClinicid.Value) as PrireRel.General.ClinicObject;
					if (preferredClinic != null)
					{
						mySqlCommandDestination.Parameters["@ortoklinik"].Value = preferredClinic.Name;
						mySqlCommandDestination.Parameters["@ortoklinik"].IsNullable = false;
					}
				}

				mySqlCommandDestination.Parameters["@kommunekode"].IsNullable = true;
				mySqlCommandDestination.Parameters["@kommunekode"].Value = DBNull.Value;
				if (patient.HomeCountyCode!=null)
				{
					mySqlCommandDestination.Parameters["@kommunekode"].IsNullable = false;
					mySqlCommandDestination.Parameters["@kommunekode"].Value = patient.HomeCountyCode.Value;
				}
				
				// A patient without a PatientStatus is stored with DBNull as status.
				string patientStatus = patient.PatientStatus != null ? (DataManagerFactory.KeywordDataManager.GetKeyword("patientStatus")).GetItemText(patient.PatientStatus.Value.ToString()) : null;
				// The cast to object lets ?? pick DBNull when there is no status text. The text
				// comes from the patientStatus keyword list, keyed by the status value as a
				// string.
				mySqlCommandDestination.Parameters["@patientstatus"].Value = (object)patientStatus ?? DBNull.Value;
				mySqlCommandDestination.Parameters["@cpr"].Value = patient.Cpr;
				mySqlCommandDestination.Parameters["@foedselsdato"].Value = patient.BirthDay;

				mySqlCommandDestination.Parameters["@skolekode"].Value = DBNull.Value;
				mySqlCommandDestination.Parameters["@skolekode"].IsNullable = true;
				if (patient.SchoolCode != null)
				{
					mySqlCommandDestination.Parameters["@skolekode"].Value = patient.SchoolCode.Value;
					mySqlCommandDestination.Parameters["@skolekode"].IsNullable = false;
				}
					
				mySqlCommandDestination.Parameters["@skoledistrikt"].Value = DBNull.Value;
				mySqlCommandDestination.Parameters["@skoledistrikt"].IsNullable=true;
				// A failure while reading the school district code is logged and the column falls
				// back to null, so the patient is still exported.
				try
				{
					if (patient.SchoolDistrictCode != null)
					{
						mySqlCommandDestination.Parameters["@skoledistrikt"].Value = patient.SchoolDistrictCode.Value;
						mySqlCommandDestination.Parameters["@skoledistrikt"].IsNullable=false;
					}
				}
				catch (Exception e)
				{
					log.Error(longname+" : (Nothing lost in export) : Error in handling null value from skoledistrict - server error? "+e.ToString());
					mySqlCommandDestination.Parameters["@skoledistrikt"].Value = DBNull.Value;
					mySqlCommandDestination.Parameters["@skoledistrikt"].IsNullable=true;
				}

				
				// Codes in ignoreSKS are skipped with an info log. An intervention for which
				// getLatestInterventionStatusInMonth yields null for the run date writes nothing.
				foreach(InterventionItem iItem in interventionList ) {

					if (! ignoreSKS.Contains(iItem.SKSCode))
					{
						InterventionStatusItem isi = getLatestInterventionStatusInMonth(iItem.statusHistory, date);

						if (isi!=null)
						{
							try {
								// fill variables from intervention
								mySqlCommandDestination.Parameters["@begreb"].Value = iItem.Term;
								// The decision date drives the aar, maaned and dag columns through
								// the DATEPART expressions in the insert.
								mySqlCommandDestination.Parameters["@tidsstempel"].Value = isi.Decided.Date;
								mySqlCommandDestination.Parameters["@behandlerid"].Value = isi.Decided.UserId;
								// Present initials are lower-cased; missing initials are stored as
								// an empty string rather than null.
								if (isi.Decided.Initials!=null)
									mySqlCommandDestination.Parameters["@behandler"].Value = isi.Decided.Initials.ToLower();
								else
									mySqlCommandDestination.Parameters["@behandler"].Value = "";

								// Clinic columns are reset for every intervention because each
								// status carries its own department. A department id with no
								// matching clinic leaves the name null.
								mySqlCommandDestination.Parameters["@klinikid"].IsNullable = true;
								mySqlCommandDestination.Parameters["@klinikid"].Value = DBNull.Value;
								mySqlCommandDestination.Parameters["@klinik"].Value = DBNull.Value;
								mySqlCommandDestination.Parameters["@klinik"].IsNullable = true;
								if (isi.Department!=null)
								{
									mySqlCommandDestination.Parameters["@klinikid"].IsNullable = false;
									mySqlCommandDestination.Parameters["@klinikid"].Value = isi.Department.Value;
									PrireRel.General.ClinicObject clinicObject = DataManagerFactory.ClinicDataManager.GetObjectByID( isi.Department.ToString()) as PrireRel.General.ClinicObject;
									if (clinicObject!=null)
									{
										mySqlCommandDestination.Parameters["@klinik"].Value = clinicObject.Name ;
										mySqlCommandDestination.Parameters["@klinik"].IsNullable = false;
									}
								}
								mySqlCommandDestination.Parameters["@status"].Value = isi.Term;
								if (isi.SKScode!=null)
								{
									mySqlCommandDestination.Parameters["@statuskode"].IsNullable = false;
									mySqlCommandDestination.Parameters["@statuskode"].Value = isi.SKScode;
								}
								else
								{
									mySqlCommandDestination.Parameters["@statuskode"].IsNullable = true;
									mySqlCommandDestination.Parameters["@statuskode"].Value = DBNull.Value;
								}
									
							}
							catch(Exception z) {
								// A failure while filling intervention data is logged, and
								// processing still continues to the locations and the insert.
								log.Error(longname + " : Patient with pId : " + patient.PatientId + ", cannot handle intervention data : " + z.ToString());
							}
							try{
							// Surface flags start at zero for each intervention and again after
							// each emitted group. A flag becomes 1 when a location in the group
							// has that laterality.
							mySqlCommandDestination.Parameters["@flade1"].Value = 0;
							mySqlCommandDestination.Parameters["@flade2"].Value = 0;
							mySqlCommandDestination.Parameters["@flade3"].Value = 0;
							mySqlCommandDestination.Parameters["@flade4"].Value = 0;
							mySqlCommandDestination.Parameters["@flade5"].Value = 0;
							// Grouping starts from the first location's focus, so an intervention
							// without locations throws here. The catch below logs it, and the
							// final insert after it still runs.
							string previousLocation = iItem.Location.Locations[0].Focus;
							foreach (PrireRel.Journal.JournalLocationObject jlo in iItem.Location.Locations)
							{
								// insert statistic when change locations
								if (!previousLocation.Equals(jlo.Focus)) {
									try{
										mySqlCommandDestination.ExecuteNonQuery();
									}
									catch(Exception e) {
										// A failed mid-loop insert is logged with all parameter
										// values, and grouping carries on with the next location.
										log.Error(longname + " : Cannot insert intervention statistic for pId : " + patient.PatientId);
										log.Error(longname + " : Exception : "+e.Message);
										log.Error(longname + " : Values to be inserted:");
										foreach (SqlParameter p in mySqlCommandDestination.Parameters)
										{
											log.Error("Parameter ("+p.ParameterName+") : "+Convert.ToString(p.Value));
										}
									}
									mySqlCommandDestination.Parameters["@flade1"].Value = 0;
									mySqlCommandDestination.Parameters["@flade2"].Value = 0;
									mySqlCommandDestination.Parameters["@flade3"].Value = 0;
									mySqlCommandDestination.Parameters["@flade4"].Value = 0;
									mySqlCommandDestination.Parameters["@flade5"].Value = 0;
									previousLocation = jlo.Focus;
								}
								// look at location
								if (toothMatch.IsMatch(jlo.Focus)) 
								{
									mySqlCommandDestination.Parameters["@region"].Value = "";
									mySqlCommandDestination.Parameters["@tand"].Value = jlo.Focus;
									if (jlo.Laterality != null)
									{
										// The trimmed laterality is appended to "@flade", so "3"
										// sets @flade3. A value outside 1 to 5 names no parameter
										// and throws, and the location catch then ends the
										// grouping for this intervention.
										mySqlCommandDestination.Parameters["@flade"+jlo.Laterality.Trim()].Value = 1;
									}
								}	
								else 
								{
									mySqlCommandDestination.Parameters["@region"].Value = jlo.Focus;
									mySqlCommandDestination.Parameters["@tand"].Value = "";

				
								}
							}
								
							}
							catch(Exception e) 
							{
								log.Error(name + " : Patient with pId : " + patient.PatientId + ", cannot handle locations data.");
								log.Error(name + " : Exception : "+e.Message);
							}
							try{
								// Writes the last group, or the only row when every location
								// shares one focus. Only SqlException is caught here; any other
								// exception reaches the outer catch and stops the remaining
								// interventions of this patient.
								mySqlCommandDestination.ExecuteNonQuery();
							}
							catch (System.Data.SqlClient.SqlException sqlException) {
								for(int i=0; i < sqlException.Errors.Count; i++)
								{
									log.Error(longname + " : Insert diagnose : " + "Index #" + i + "\n" +
									"Message: " + sqlException.Errors[i].Message + "\n" +
									"LineNumber: " + sqlException.Errors[i].LineNumber + "\n" +
									"Source: " + sqlException.Errors[i].Source + "\n" +
									"Procedure: " + sqlException.Errors[i].Procedure + "\n" );
								}
								log.Error(longname + " : Cannot insert intervention statistic for pId : " + patient.PatientId);
								log.Error(longname + " : Exception : "+sqlException.Message);
								log.Error(longname + " : Values to be inserted : "+sqlException.ToString());
								foreach (SqlParameter p in mySqlCommandDestination.Parameters)
								{
									log.Error("Parameter ("+p.ParameterName+") : "+Convert.ToString(p.Value));
								}
							}

						}
					} else {
						log.Info(longname + " : Intervention with SKS code " + iItem.SKSCode + " skipped.");
					}
				}

				log.Debug(longname + " : Processing patient "+patient.PatientId+" - "+patient.Firstname+" "+patient.Lastname);
			} 
			catch (Exception e) {
				// Anything escaping the inner handlers ends processing for this patient only; the
				// connection is still closed below.
				log.Error(longname + " : Patient : " + patient.PatientId);			
				log.Error(longname + " : Exception during processing of patient journal : " + e.ToString());
			}

			// close destination connection
			destinationDB.Close();

			#endregion

		}


		#endregion
		#region public override fields
		public override string initDatabaseSQL
		{
			get {
				// The column order differs from the INSERT's list, which the insert handles by
				// naming its columns. aar, maaned, dag and foedselsaar exist only as table
				// columns, filled by DATEPART.
				string command =
				"CREATE TABLE interventionStat (" + Environment.NewLine +
				"begreb varchar(255), " + Environment.NewLine +
				"aar int, " + Environment.NewLine +
				"maaned int, " + Environment.NewLine +
				"dag int," + Environment.NewLine +
				"tidsstempel datetime," + Environment.NewLine +
				"behandler varchar(255)," + Environment.NewLine +
				"behandlerid int," + Environment.NewLine +
				"klinik varchar(255)," + Environment.NewLine + 
				"klinikid int," + Environment.NewLine +
				"kommunekode int," + Environment.NewLine +
				"foedselsaar int," + Environment.NewLine +
				"cpr char(10)," + Environment.NewLine +
				"patientstatus varchar(255)," + Environment.NewLine +
				"region varchar(255)," + Environment.NewLine +
				"tand char(4)," + Environment.NewLine +
				"flade1 int," + Environment.NewLine +
				"flade2 int," + Environment.NewLine +
				"flade3 int," + Environment.NewLine +
				"flade4 int," + Environment.NewLine +
				"flade5 int," + Environment.NewLine +
				"stamklinik varchar(255)," + Environment.NewLine +
				"stamklinikid int," + Environment.NewLine +
				"ortoklinik varchar(255)," + Environment.NewLine +
				"ortoklinikid int," + Environment.NewLine +
				"skoledistrikt int," + Environment.NewLine +
				"skolekode int," + Environment.NewLine +
				"status varchar(255)," + Environment.NewLine +
				"statuskode varchar(255)" + Environment.NewLine +
				")" + Environment.NewLine;
				return command;
			}
		}
		#endregion
	}

}
