/*
 * Counts diagnoses per patient per day and writes one row per counted diagnose into the
 * diagnosedagsoptaelning table. For each patient, processPatient gets a command from
 * prepareStatements and fills its patient-level parameters once. It then walks the patient's
 * diagnoses, picks the status-history entry that qualifies for the month of the run date, and
 * inserts a row only the first time a given SKS code is seen on a given day. Parameters set for
 * one diagnose carry over to the next unless reset, so each block resets its fields before filling
 * them. initDatabaseSQL creates the table whose columns the INSERT fills.
 */
using System;
using PrireRel.CybeTor;
using PrireRel.CybeTor.Patient.BM;
using System.Data.SqlClient;
using PrireRel.General;
using System.Collections.Generic;
using PrireRel.CybeTor.Patient.DL;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Data;
using System.Collections;
using KeywordManager = PrireRel.General.KeywordManager;

using log4net;


namespace PrireRel.CybeTor.StatisticCollector
{
	class DiagnosePatientDagsOptaelning : AbstractStatisticPlugin
	{	

		public override string longname
		{
			get {return "Diagnose registering pr. dag pr. patient.";}
		}

		public override string description
		{
			get {return "Registering af diagnoser på patient pr. dag. Hvis flere diagnoser af samme slags på samme dag bliver det kun registeret en gang! Resultatet gemmes i tabellen 'diagnosedagsoptaelning'";}
		}

		public override int majorversion
		{ 
			get {return 2;} 
		}

		public override int minorversion
		{ 
			get {return 0;} 
		}

		public override string tablesInStatistic
		{
			get {return "diagnosedagsoptaelning";}
		}

		public override void before(DateTime date)
		{
			clearOldData(date);
		}


		/// <summary>
		/// Builds a new command on destinationDb with one typed parameter for each placeholder in
		/// the INSERT, then prepares it. On SqlException, each error in the collection is logged
		/// and the command is returned anyway. Any parameter added here must also appear in the
		/// VALUES list, and any column named in the INSERT must exist in initDatabaseSQL.
		/// </summary>
		private SqlCommand prepareStatements(SqlCommand mySqlCommand)
		{
			try
			{
				mySqlCommand = new SqlCommand();

				mySqlCommand.Connection = destinationDb;
				// aar, maaned and dag are not passed in but derived on the server from
				// @tidsstempel with DATEPART, so a timestamp on day 14 of a month stores 14 in
				// dag. foedselsaar is likewise the year part of @foedselsdato.
				mySqlCommand.CommandText = "INSERT INTO diagnosedagsoptaelning (begreb, aar, maaned, dag, tidsstempel, behandlerid, behandler, klinik, klinikid, kommunekode, cpr, foedselsaar, tand, region,patientstatus, skolekode, skoledistrikt, status, flade1, flade2, flade3, flade4, flade5, statuskode, stamklinik, stamklinikid, ortoklinik, ortoklinikid)  VALUES (@begreb, DATEPART(year, @tidsstempel), DATEPART(month,@tidsstempel), DATEPART(day, @tidsstempel), @tidsstempel, @behandlerid, @behandler, @klinik, @klinikid, @kommunekode, @cpr, DATEPART( year, @foedselsdato), @tand, @region,@patientstatus, @skolekode, @skoledistrikt, @status, @flade1, @flade2, @flade3, @flade4, @flade5, @statuskode, @stamklinik, @stamklinikid, @ortoklinik, @ortoklinikid)";
				mySqlCommand.Parameters.Add("@begreb", System.Data.SqlDbType.VarChar, 255);
				mySqlCommand.Parameters.Add("@tidsstempel", System.Data.SqlDbType.DateTime);
				mySqlCommand.Parameters.Add("@behandlerid", System.Data.SqlDbType.Int);
				mySqlCommand.Parameters.Add("@behandler", System.Data.SqlDbType.VarChar, 255);
				mySqlCommand.Parameters.Add("@klinik", System.Data.SqlDbType.VarChar, 255);
				mySqlCommand.Parameters.Add("@klinikid", System.Data.SqlDbType.Int);
				mySqlCommand.Parameters.Add("@kommunekode", System.Data.SqlDbType.Int);
				mySqlCommand.Parameters.Add("@foedselsdato", System.Data.SqlDbType.DateTime);
				mySqlCommand.Parameters.Add("@cpr", System.Data.SqlDbType.VarChar, 10);
				mySqlCommand.Parameters.Add("@tand", System.Data.SqlDbType.Char, 4);
				mySqlCommand.Parameters.Add("@region", System.Data.SqlDbType.VarChar, 255);
				mySqlCommand.Parameters.Add("@flade1", System.Data.SqlDbType.Int);
				mySqlCommand.Parameters.Add("@flade2", System.Data.SqlDbType.Int);
				mySqlCommand.Parameters.Add("@flade3", System.Data.SqlDbType.Int);
				mySqlCommand.Parameters.Add("@flade4", System.Data.SqlDbType.Int);
				mySqlCommand.Parameters.Add("@flade5", System.Data.SqlDbType.Int);
				mySqlCommand.Parameters.Add("@patientstatus", System.Data.SqlDbType.VarChar, 255);
				mySqlCommand.Parameters.Add("@skolekode", System.Data.SqlDbType.Int);
				mySqlCommand.Parameters.Add("@skoledistrikt", System.Data.SqlDbType.Int);
				mySqlCommand.Parameters.Add("@stamklinik", System.Data.SqlDbType.VarChar, 255);
				mySqlCommand.Parameters.Add("@stamklinikid", System.Data.SqlDbType.Int);
				mySqlCommand.Parameters.Add("@ortoklinik", System.Data.SqlDbType.VarChar, 255);
				mySqlCommand.Parameters.Add("@ortoklinikid", System.Data.SqlDbType.Int);

				mySqlCommand.Parameters.Add("@status", System.Data.SqlDbType.VarChar, 255);
				mySqlCommand.Parameters.Add("@statuskode", System.Data.SqlDbType.VarChar, 255);
				

				mySqlCommand.Prepare();
			}
			catch (SqlException sqlEx)
			{
				for (int i=0; i < sqlEx.Errors.Count; i++) 
				{
					log.Error(longname + " : Insert diagnose : Index #" + i + "\n" +
						"Message: " + sqlEx.Errors[i].Message + "\n" +
						"LineNumber: " + sqlEx.Errors[i].LineNumber + "\n" +
						"Source: " + sqlEx.Errors[i].Source + "\n" +
						"Procedure: " + sqlEx.Errors[i].Procedure + "\n");
				}
			}

			return mySqlCommand;
		}

		public override int runWeek(DateTime week)
		{
			throw new NotImplementedException();
		}

		public override int runDay(DateTime day)
		{
			throw new NotImplementedException();
		}


		/// <summary>
		/// Opens a connection, builds the prepared insert, sets the patient-level parameters once,
		/// and then loops over cbm.Diagnoses. Any exception escaping the inner handlers is caught
		/// by the outer catch, which logs it and stops work on this patient's remaining diagnoses.
		/// The connection is closed at the end.
		/// </summary>
		protected override void processPatient(PrireRel.CybeTor.Journal.BM.ContinuationBusinessManager cbm, PatientObject patient, DateTime date)
		{
			SqlConnection mySqlConnection = new SqlConnection();
			mySqlConnection.ConnectionString = this.destinationDbURL();
			mySqlConnection.Open();

			//Create statistic dataobject
			SqlCommand mySqlCommand = new SqlCommand();
			mySqlCommand.Connection = mySqlConnection;
			// All later parameter assignments and the ExecuteNonQuery go through the command
			// returned here.
			mySqlCommand = prepareStatements(mySqlCommand);

			//Get diagnose
			PrireRel.CybeTor.Journal.BM.Model.DiagnoseCollection diagnoses = cbm.Diagnoses; 
			//Assumes that each diagnose with the same type per day per patient only counts once.

			//Get intervention
			PrireRel.CybeTor.Journal.BM.Model.InterventionCollection interventions = cbm.Interventions; 

			try 
			{
				updateStatus("Processing patient " + patient.PatientId + " - " + patient.Firstname + " " + patient.Lastname);

				/* PATIENT ITEMS */
				//Patient status
				string pData;
				pData = patient.PatientStatus != null ? DataManagerFactory.KeywordDataManager.GetKeyword("patientStatus").GetItemText(((int)patient.PatientStatus).ToString()) : null;

				//Stamklinik
				mySqlCommand.Parameters["@stamklinik"].IsNullable = true;
				// Preferred clinic id and name default to DBNull. The id is filled whenever
				// PreferredDentalClinicid is set, but the name is filled only if the clinic lookup
				// returns a ClinicObject.
				mySqlCommand.Parameters["@stamklinik"].Value = System.DBNull.Value;
				mySqlCommand.Parameters["@stamklinikid"].IsNullable = true;
				mySqlCommand.Parameters["@stamklinikid"].Value = System.DBNull.Value;

				ClinicObject tmp_clinic = null;
				if(patient.PreferredDentalClinicid != null)
				{
					tmp_clinic = DataManagerFactory.ClinicDataManager.GetObjectByID(patient.PreferredDentalClinicid.ToString()) as ClinicObject;
					mySqlCommand.Parameters["@stamklinikid"].IsNullable = false;
					mySqlCommand.Parameters["@stamklinikid"].Value = (int)patient.PreferredDentalClinicid;

					if(tmp_clinic != null)
					{
						mySqlCommand.Parameters["@stamklinik"].Value = tmp_clinic.Name;
						mySqlCommand.Parameters["@stamklinik"].IsNullable = false;
					}
				}

				//Ortoklinik
				mySqlCommand.Parameters["@ortoklinik"].IsNullable = true;
				// Same pattern as the preferred clinic: the id follows PreferredOrthoClinicid, and
				// the name is filled only when the lookup finds the clinic.
				mySqlCommand.Parameters["@ortoklinik"].Value = System.DBNull.Value;
				mySqlCommand.Parameters["@ortoklinikid"].IsNullable = true;
				mySqlCommand.Parameters["@ortoklinikid"].Value = System.DBNull.Value;

				if(patient.PreferredOrthoClinicid != null)
				{
					tmp_clinic = DataManagerFactory.ClinicDataManager.GetObjectByID(patient.PreferredOrthoClinicid.ToString()) as ClinicObject;
					mySqlCommand.Parameters["@ortoklinikid"].Value = (int)patient.PreferredOrthoClinicid;

					if(tmp_clinic != null)
					{
						mySqlCommand.Parameters["@ortoklinik"].Value = tmp_clinic.Name;
						mySqlCommand.Parameters["@ortoklinik"].IsNullable = false;
					}
				}

				//Kommunekode
				mySqlCommand.Parameters["@kommunekode"].IsNullable = true;
				mySqlCommand.Parameters["@kommunekode"].Value = System.DBNull.Value;
				if(patient.HomeCountyCode != null)
				{
					mySqlCommand.Parameters["@kommunekode"].IsNullable = false;
					mySqlCommand.Parameters["@kommunekode"].Value = (int)patient.HomeCountyCode;
				}

				// Turns the numeric PatientStatus into its keyword text through the patientStatus
				// keyword list. A null status gives null here, which the next line stores as
				// DBNull.
				pData = patient.PatientStatus != null ? DataManagerFactory.KeywordDataManager.GetKeyword("patientStatus").GetItemText(((int)patient.PatientStatus).ToString()) : null;
				mySqlCommand.Parameters["@patientstatus"].Value = (object)pData ?? System.DBNull.Value;
				mySqlCommand.Parameters["@cpr"].Value = patient.Cpr;
				mySqlCommand.Parameters["@foedselsdato"].Value = patient.BirthDay;
				
				// School
				mySqlCommand.Parameters["@skolekode"].Value = System.DBNull.Value;			
				mySqlCommand.Parameters["@skolekode"].IsNullable = true;
				if(patient.SchoolCode != null)
				{
					mySqlCommand.Parameters["@skolekode"].Value = (int)patient.SchoolCode;
					mySqlCommand.Parameters["@skolekode"].IsNullable = false;
				}



				mySqlCommand.Parameters["@skoledistrikt"].Value = System.DBNull.Value;			
				mySqlCommand.Parameters["@skoledistrikt"].IsNullable = true;
				// If reading SchoolDistrictCode throws, the catch below logs the error and leaves
				// the district as DBNull, so the patient is still processed.
				try
				{
					if(patient.SchoolDistrictCode != null)
					{
						mySqlCommand.Parameters["@skoledistrikt"].Value = (int)patient.SchoolDistrictCode;
						mySqlCommand.Parameters["@skoledistrikt"].IsNullable = false;
					}
				}
				catch(Exception ex)
				{//Methods throws and error if is null
					//Ignore, skolekode not critical, other way data could get corrupted.
					log.Error(longname + " : (Nothing lost in export) : Error in handling null value from skoledistrict - server error? " + ex.ToString());
					mySqlCommand.Parameters["@skoledistrikt"].Value = System.DBNull.Value;			
					mySqlCommand.Parameters["@skoledistrikt"].IsNullable = true;
				}

				// Keyed by SKS code, each list holds the days of the month already inserted for
				// that code. It lives only for this patient, so the one-per-day rule applies per
				// patient.
				Dictionary<string, List<int>> counted = new Dictionary<string, List<int>>(100);
				bool save = false;
				bool foundDiagnose = false;
				DateTime found = DateTime.Now;
				int userid = 0;
				string userinitials = "";
				
				foreach(Journal.BM.Model.DiagnoseItem diagnose in diagnoses)
				{
					foundDiagnose = false;
					// found, userid and userinitials are reset for every diagnose. They are read
					// only when foundDiagnose becomes true, so the default value of found is never
					// written.
					found = DateTime.Now.AddYears(1);
					userid = 0;
					userinitials = "";

					if(ignoreSKS.Contains(diagnose.SKSCode) == false)
					{	
						// Scans the whole status history without breaking. Every entry that has a
						// Decided value, carries the fixed status code and passes InCurrentMonth
						// for the run date overwrites found, userid and initials, so the last
						// qualifying entry in list order wins.
						for(int i=0; i < diagnose.statusHistory.Count; i++)
						{
							if(diagnose.statusHistory[i].Decided != null &&
								diagnose.statusHistory[i].SKScode == "TMTABA01" &&
								InCurrentMonth(diagnose.statusHistory[i].Decided.Date, date))
							{
								foundDiagnose = true;
								found = diagnose.statusHistory[i].Decided.Date;
								userid = diagnose.statusHistory[i].Decided.UserId;
								userinitials = "";
								if(diagnose.statusHistory[i].Decided.Initials != null)
									userinitials = diagnose.statusHistory[i].Decided.Initials.ToLower();					
							}
						}
					}
					else
					{
						log.Info(longname + " : Diagnose with SKS code " + diagnose.SKSCode + " skipped.");
					}

					if(foundDiagnose)
					{
						// Worked case: a first diagnose with code X decided on day 5 adds X with
						// [5] and saves. A second X on day 5 finds 5 in the list and is not saved.
						// A third X on day 6 appends 6 and is saved, so the list becomes [5, 6].
						if(!counted.ContainsKey(diagnose.SKSCode))
						{
							List<int> tmpList = new List<int>(5);
							// The day recorded here comes from the history entry that set found.
							tmpList.Add(found.Day);

							counted.Add(diagnose.SKSCode, tmpList);
							save = true;
						}
						else
						{
							List<int> tmpList = counted[diagnose.SKSCode];

							if(tmpList.Contains(found.Day))
							{
								save = false;
							}
							else
							{					
								tmpList.Add(found.Day);
								save = true;
							}
						}				

						// When save is false, nothing is written and only the debug line below
						// runs.
						if(save)
						{
							//NOTE : START : HANDLE DIAGNOSE DATA
							try 
							{
								mySqlCommand.Parameters["@begreb"].Value = diagnose.Term;
								
								mySqlCommand.Parameters["@tidsstempel"].Value = found;	
								mySqlCommand.Parameters["@behandlerid"].Value = userid;
								mySqlCommand.Parameters["@behandler"].Value = userinitials;

								// Clinic fields are reset to DBNull for every saved diagnose
								// because the command is reused. Otherwise a value from an earlier
								// diagnose would remain. The id is set when ClinicId exists, and
								// the name only when the lookup succeeds.
								mySqlCommand.Parameters["@klinikid"].IsNullable = true;
								mySqlCommand.Parameters["@klinikid"].Value = System.DBNull.Value;
								mySqlCommand.Parameters["@klinik"].Value = System.DBNull.Value;
								mySqlCommand.Parameters["@klinik"].IsNullable = true;
								if(patient.ClinicId != null)
								{	
									mySqlCommand.Parameters["@klinikid"].IsNullable = false;						
									mySqlCommand.Parameters["@klinikid"].Value = (int)patient.ClinicId;

									ClinicObject clinic_obj = DataManagerFactory.ClinicDataManager.GetObjectByID(patient.ClinicId.ToString()) as ClinicObject;
									if(clinic_obj != null)
									{
										mySqlCommand.Parameters["@klinik"].Value = clinic_obj.Name;
										mySqlCommand.Parameters["@klinik"].IsNullable = false;
									}
								}
								// Status term comes from the diagnose's current Status, not from
								// the history entry that set found. statuskode becomes DBNull when
								// that status has no SKS code.
								mySqlCommand.Parameters["@status"].Value = diagnose.Status.Term;
								if(diagnose.Status.SKScode != null)
								{
									mySqlCommand.Parameters["@statuskode"].IsNullable = false;
									mySqlCommand.Parameters["@statuskode"].Value = diagnose.Status.SKScode;
								}
								else
								{
									mySqlCommand.Parameters["@statuskode"].IsNullable = true;
									mySqlCommand.Parameters["@statuskode"].Value = System.DBNull.Value;
								}
							}
							catch(Exception ex)
							{
								// If this block fails, the insert below is skipped for this
								// diagnose.
								log.Error(longname + " : Patient with pId : " + patient.PatientId + ", cannot handle diagnose data : " + ex.Message);
								// Skips the insert for this diagnose only. Its day was already
								// added to counted above, so a later diagnose with the same code
								// on the same day is also not inserted.
								continue;
							}

							//NOTE : STOP : HANDLE DIAGNOSE DATA
						
							//NOTE : START : REGION AND TOOTH

							// parse the focus for t, d, u... 
							//look for pattern: ^[tduTDU][0-9]{1,3}$
							//only interested in t.

							//defaults
							mySqlCommand.Parameters["@region"].Value = "";
							// Region, tooth and all five flade flags are reset for every saved
							// diagnose. Without this, the tooth or surface flags of a previous
							// diagnose would leak into this row.
							mySqlCommand.Parameters["@tand"].Value = "";
							mySqlCommand.Parameters["@flade1"].Value = 0;
							mySqlCommand.Parameters["@flade2"].Value = 0;
							mySqlCommand.Parameters["@flade3"].Value = 0;
							mySqlCommand.Parameters["@flade4"].Value = 0;
							mySqlCommand.Parameters["@flade5"].Value = 0;

							// Only the leading run of locations that share the first location's
							// focus is read. The loop stops at the first location with a different
							// focus. If Locations is empty, indexing [0] throws and the outer
							// catch ends this patient's processing.
							string firstfocus = diagnose.Location.Locations[0].Focus;
							foreach(PrireRel.Journal.JournalLocationObject jlo in diagnose.Location.Locations)
							{
								if(!firstfocus.Equals(jlo.Focus))
									//only handle first focus, avoid the last one!
									break;

								// A focus matching toothMatch is stored in @tand and clears
								// region. Any other focus is stored as region and clears tand, so
								// a row carries one or the other, decided by the last location
								// read.
								if(toothMatch.IsMatch(jlo.Focus))
								{
									//we have a tooth!
									mySqlCommand.Parameters["@region"].Value = "";
									mySqlCommand.Parameters["@tand"].Value = jlo.Focus;
									// Laterality is trimmed and appended to @flade. For example, "
									// 3" sets @flade3 to 1. A value that names no existing
									// parameter, such as "7", is ignored, and the flag stays 0.
									if(jlo.Laterality != null && mySqlCommand.Parameters.Contains("@flade" + jlo.Laterality.Trim()))
										mySqlCommand.Parameters["@flade" + jlo.Laterality.Trim()].Value = 1;
								}
								else
								{
									//we have a region...
									mySqlCommand.Parameters["@region"].Value = jlo.Focus;
									mySqlCommand.Parameters["@tand"].Value = "";
								}
							}
							//NOTE : STOP : REGION AND TOOTH
							

							//NOTE : START : EXECUTE SQL
							try
							{
								// An SqlException from the insert is logged per error, and the
								// loop carries on with the next diagnose. The day stays recorded
								// in counted even if the row was not written.
								mySqlCommand.ExecuteNonQuery();
							}
							catch (SqlException sqlEx)
							{
								for (int i=0; i < sqlEx.Errors.Count; i++) 
								{
									log.Error(longname + " : Insert diagnose : Index #" + i + "\n" +
										"Message: " + sqlEx.Errors[i].Message + "\n" +
										"LineNumber: " + sqlEx.Errors[i].LineNumber + "\n" +
										"Source: " + sqlEx.Errors[i].Source + "\n" +
										"Procedure: " + sqlEx.Errors[i].Procedure + "\n");
								}
							}
							//NOTE : STOP : EXECUTE SQL
						}

						log.Debug(longname + " : Found diagnose.");
					}
		
					// END : FOUND DIAGNOSE
					log.Debug(longname + " : STOP : Processing patient " + patient.PatientId + " - " + patient.Firstname + " " + patient.Lastname);
				}
			}
			catch(Exception ex)
			{
				// Catches anything not handled inside the loop, including failed lookups or a
				// missing Location. It logs the patient id, the exception and its stack, and then
				// falls through to close the connection.
				log.Error(longname + " : Patient : " + patient.PatientId );
				log.Error(longname + " : Exception during processing of patient journal" + ex.ToString());
				log.Error(longname + " : Stack : " + ex.StackTrace);
			}

			mySqlConnection.Close();
		}



		/// <summary>
		/// Schema for the target table. Column names and types must match the INSERT in
		/// prepareStatements. aar, maaned, dag and foedselsaar are int columns filled from DATEPART
		/// results rather than from parameters.
		/// </summary>
		public override string initDatabaseSQL
		{
			get 
			{
				return @"CREATE TABLE diagnosedagsoptaelning (" + Environment.NewLine +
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
			}
		}
	}
}
