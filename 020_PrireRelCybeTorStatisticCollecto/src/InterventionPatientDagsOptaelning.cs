/*
 * Builds a per-day count of interventions for each patient and writes it to the
 * interventiondagsoptaelning table. For each patient, processPatient opens a connection to the
 * destination database and gets a prepared INSERT from prepareStatements. It fills the
 * patient-level parameters once, then walks the patient's interventions and reuses the same
 * command for every row it inserts. An intervention gives a row only when its SKS code is not in
 * ignoreSKS, getLatestInterventionStatusInMonth returns a status for it, and its code has not yet
 * been written for that decision day. initDatabaseSQL creates the table that the INSERT fills.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;
using PrireRel.Journal;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.StatisticCollector
{
	internal class InterventionPatientDagsOptaelning : AbstractStatisticPlugin
	{
		
		/// <summary>
		/// Used as the prefix of every log line this plugin writes.
		/// </summary>
		public override string longname {
			get {
				return "Interventions registering pr. dag pr. patient.";
			}
		}

		public override string description {
			get {
				return "Registering af interventioner på patient pr. dag. Hvis flere af de samme interventioner på samme dag bliver det kun registeret en gang! Resultatet bliver gemt i tabellen 'interventiondagsoptaelning'";
			}
		}

		public override string tablesInStatistic {
			get {
				return "interventiondagsoptaelning";
			}
		}


		public override int majorversion {
			get {
				return 2;
			}
		}


		public override int minorversion {
			get {
				return 0;
			}
		}

		public override void before(DateTime date) {
			clearOldData(date);
		}

		private SqlCommand prepareStatements(SqlCommand mySqlCommand) {
			try {
				mySqlCommand.CommandText = "INSERT INTO interventiondagsoptaelning (begreb, aar, maaned, dag, tidsstempel, behandlerid, behandler, klinik, klinikid, kommunekode, cpr, foedselsaar, tand, region,patientstatus, skolekode, skoledistrikt, status, flade1, flade2, flade3, flade4, flade5, statuskode, stamklinik, stamklinikid,ortoklinik, ortoklinikid)  VALUES " +
				                           "(@begreb, DATEPART(year, @tidsstempel), DATEPART(month,@tidsstempel), DATEPART(day, @tidsstempel), @tidsstempel, @behandlerid, @behandler, @klinik, @klinikid, @kommunekode, @cpr, DATEPART( year, @foedselsdato), @tand, @region,@patientstatus, @skolekode, @skoledistrikt, @status," +
				                           " @flade1, @flade2, @flade3, @flade4, @flade5, @statuskode, @stamklinik, @stamklinikid, @ortoklinik, @ortoklinikid)";
				// Variable-length types get a size because SqlCommand.Prepare needs one for them.
				// The sizes follow the column widths in initDatabaseSQL, for example 10 for cpr.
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
			catch (SqlException sqlex) {
				// One SqlException can carry several server errors, so each entry in the
				// collection is logged separately.
				for (int i = 0; i < sqlex.Errors.Count; i++) {
					log.Error(longname+" : Insert diagnose : Index #" + i + "\n" + "Message: " + sqlex.Errors[i].Message + "\n" +
					          "LineNumber: " + sqlex.Errors[i].LineNumber + "\n" +
					          "Source: " + sqlex.Errors[i].Source + "\n" +
					          "Procedure: " + sqlex.Errors[i].Procedure + "\n");
				}
			}
			return mySqlCommand;
		}

		public override int runWeek(DateTime week) {
			throw new NotImplementedException();
		}

		public override int runDay(DateTime month) {
			throw new NotImplementedException();
		}

		/// <summary>
		/// Runs once per patient and opens its own connection, so each patient's rows are written
		/// over a separate connection. The command is closed at the end. Errors while filling or
		/// inserting a single row are logged and the loop goes on. Any other exception inside the
		/// outer try ends this patient's processing with a log entry.
		/// </summary>
		protected override void processPatient(ContinuationBusinessManager cbm, PatientObject patient, DateTime date) {
			PrireRel.General.ClinicObject clinicObj = null;

			System.Data.SqlClient.SqlConnection mySqlConn = new System.Data.SqlClient.SqlConnection();
			mySqlConn.ConnectionString = destinationDbURL();
			mySqlConn.Open();

			System.Data.SqlClient.SqlCommand mySqlCommand = new System.Data.SqlClient.SqlCommand();
			mySqlCommand.Connection = mySqlConn;

			mySqlCommand = prepareStatements(mySqlCommand);

			DiagnoseCollection diagnoses = cbm.Diagnoses;
			InterventionCollection interventions = cbm.Interventions;

			try {

				updateStatus("Processing patient "+patient.PatientId+" - "+patient.Firstname+" "+patient.Lastname);
			
				// Patient-level values are set once here and stay on the command for every row
				// inserted below. Each nullable one is first reset to DBNull and only overwritten
				// when the patient has a value. For example, a patient without a preferred dental
				// clinic gets NULL in both stamklinik and stamklinikid.
				mySqlCommand.Parameters["@stamklinik"].IsNullable = true; 
				mySqlCommand.Parameters["@stamklinik"].Value = DBNull.Value;
				mySqlCommand.Parameters["@stamklinikid"].IsNullable = true; 
				mySqlCommand.Parameters["@stamklinikid"].Value = DBNull.Value;
				if (patient.PreferredDentalClinicid != null) {
					mySqlCommand.Parameters["@stamklinikid"].Value = patient.PreferredDentalClinicid.Value;
					mySqlCommand.Parameters["@stamklinikid"].IsNullable = false; 
					// The clinic is looked up by its id as a string. If no ClinicObject comes
					// back, the id is still stored and the name stays NULL.
					clinicObj = DataManagerFactory.ClinicDataManager.GetObjectByID(patient.PreferredDentalClinicid.Value.ToString()) as PrireRel.General.ClinicObject;
					if (clinicObj != null) {
						mySqlCommand.Parameters["@stamklinik"].Value = clinicObj.Name;
						mySqlCommand.Parameters["@stamklinik"].IsNullable = false; 
					}
				}

				mySqlCommand.Parameters["@ortoklinik"].IsNullable = true;
				mySqlCommand.Parameters["@ortoklinik"].Value = DBNull.Value;
				mySqlCommand.Parameters["@ortoklinikid"].IsNullable = true;
				mySqlCommand.Parameters["@ortoklinikid"].Value = DBNull.Value;

				if (patient.PreferredOrthoClinicid != null) {
					mySqlCommand.Parameters["@ortoklinikid"].IsNullable = false;
					mySqlCommand.Parameters["@ortoklinikid"].Value = patient.PreferredOrthoClinicid.Value;
					clinicObj = DataManagerFactory.ClinicDataManager.GetObjectByID(patient.PreferredOrthoClinicid.Value.ToString()) as PrireRel.General.ClinicObject;
					if (clinicObj != null) {
						mySqlCommand.Parameters["@ortoklinik"].Value = clinicObj.Name;
						mySqlCommand.Parameters["@ortoklinik"].IsNullable = false;
					}
				}

				mySqlCommand.Parameters["@kommunekode"].IsNullable = true;
				mySqlCommand.Parameters["@kommunekode"].Value = DBNull.Value;
				if (patient.HomeCountyCode != null) {
					mySqlCommand.Parameters["@kommunekode"].IsNullable = false;
					mySqlCommand.Parameters["@kommunekode"].Value = patient.HomeCountyCode.Value;
				}

				// A patient without a PatientStatus is stored with DBNull as status.
				string status = patient.PatientStatus != null ? DataManagerFactory.KeywordDataManager.GetKeyword("patientStatus").GetItemText(patient.PatientStatus.Value.ToString()) : null;
				mySqlCommand.Parameters["@patientstatus"].Value = (object)status ?? DBNull.Value;
				mySqlCommand.Parameters["@cpr"].Value = patient.Cpr;
				mySqlCommand.Parameters["@foedselsdato"].Value = patient.BirthDay;

				mySqlCommand.Parameters["@skolekode"].Value = DBNull.Value;
				mySqlCommand.Parameters["@skolekode"].IsNullable = true;
				if (patient.SchoolCode != null) {
					mySqlCommand.Parameters["@skolekode"].Value = patient.SchoolCode.Value;
					mySqlCommand.Parameters["@skolekode"].IsNullable = false;
				}

				mySqlCommand.Parameters["@skoledistrikt"].Value = DBNull.Value;
				mySqlCommand.Parameters["@skoledistrikt"].IsNullable = true;
				// Any exception while reading SchoolDistrictCode is logged at Info level and
				// leaves the column NULL, so the patient's rows are still inserted.
				try {
					if (patient.SchoolDistrictCode != null) {
						mySqlCommand.Parameters["@skoledistrikt"].Value = patient.SchoolDistrictCode.Value;
						mySqlCommand.Parameters["@skoledistrikt"].IsNullable = false;
					}
				}
				catch (Exception dex) {
					log.Info(longname+" : (Nothing lost in export) : Error in handling null value from skoledistrict - server error? "+dex.ToString());
					mySqlCommand.Parameters["@skoledistrikt"].Value = DBNull.Value;
					mySqlCommand.Parameters["@skoledistrikt"].IsNullable = true;
				}
				// Maps each SKS code to the days of the month on which a row for it has already
				// been inserted for this patient, which keeps it to one row per code per day.
				// Example: two items with the same code both decided on the 14th give one row, and
				// a third decided on the 15th gives a second row.
				Dictionary<string, List<int>> helper = new Dictionary<string, List<int>>(100);
				bool processed = false;

				foreach (InterventionItem item in (System.Collections.ArrayList)interventions) {
					// Ignored codes never reach the day check, so they take no place in helper.
					if (ignoreSKS.Contains(item.SKSCode)) {
						log.Info(longname+" : intervention with SKS code "+item.SKSCode+" skipped.");
						log.Debug(longname+" : Processing patient "+patient.PatientId + " - " + patient.Firstname + " " + patient.Lastname);
						continue;
					}

                    // An intervention with no status returned for the run date is skipped before
                    // it can mark its day as used.
                    var isi = getLatestInterventionStatusInMonth(item.statusHistory, date);
                    if (isi == null) {
						log.Debug(longname+" : Processing patient "+patient.PatientId + " - " + patient.Firstname + " " + patient.Lastname);
                        continue;
                    }
                    // between dates
                    if (!helper.ContainsKey(item.SKSCode)) {
						List<int> tl = new List<int>(5);
						// Only the day number is stored, not the full date.
						tl.Add(isi.Decided.Date.Day);
						helper.Add(item.SKSCode, tl);
						processed = true;
					}
					else {
                        var ck = helper[item.SKSCode];
						if (ck.Contains(isi.Decided.Date.Day)) {
							// already processed this day, skipping those...
							processed = false;
						}
						else {
							ck.Add(isi.Decided.Date.Day);
							processed = true;
						}
					}
					if (processed) {
						try {
							// These values change from row to row, so each is set again on every
							// pass. klinik and klinikid are reset to NULL first, so a previous
							// row's clinic cannot carry over to a row without a department.
							mySqlCommand.Parameters["@begreb"].Value = item.Term;
							// The stored timestamp is the decision date with the time of day
							// removed; aar, maaned and dag are derived from it on the SQL side.
							mySqlCommand.Parameters["@tidsstempel"].Value = isi.Decided.Date;
							mySqlCommand.Parameters["@behandlerid"].Value = isi.Decided.UserId;
							if (isi.Decided.Initials != null) {
								mySqlCommand.Parameters["@behandler"].Value = isi.Decided.Initials.ToLower();
							}
							else {
								// Missing initials are stored as an empty string rather than NULL.
								mySqlCommand.Parameters["@behandler"].Value = "";
							}
							mySqlCommand.Parameters["@klinikid"].IsNullable = true;
							mySqlCommand.Parameters["@klinikid"].Value = DBNull.Value;
							mySqlCommand.Parameters["@klinik"].Value = DBNull.Value;
							mySqlCommand.Parameters["@klinik"].IsNullable = true;
							if (item.Status.Department != null) {
								mySqlCommand.Parameters["@klinikid"].IsNullable = false;
								mySqlCommand.Parameters["@klinikid"].Value = item.Status.Department.Value;
								clinicObj = DataManagerFactory.ClinicDataManager.GetObjectByID(item.Status.Department.ToString()) as PrireRel.General.ClinicObject;
								if (clinicObj != null) {
									mySqlCommand.Parameters["@klinik"].Value = clinicObj.Name;
									mySqlCommand.Parameters["@klinik"].IsNullable = false;
								}
							}
							mySqlCommand.Parameters["@status"].Value = item.Status.Term;
							if (item.Status.SKScode != null) {
								mySqlCommand.Parameters["@statuskode"].IsNullable = false;
								mySqlCommand.Parameters["@statuskode"].Value = item.Status.SKScode;
							} else {
								mySqlCommand.Parameters["@statuskode"].IsNullable = true;
								mySqlCommand.Parameters["@statuskode"].Value = DBNull.Value;
							}
						} catch (Exception e) {
							log.Error(longname+ " : Patient with pId : "+ patient.PatientId + ", cannot handle intervention data.");
							log.Error(longname+ " : Exception : " + e.ToString());
						}
											
						try {
							// All five surface flags start at 0 for each row and are set to 1 only
							// for the surfaces found below.
							mySqlCommand.Parameters["@flade1"].Value = 0;
							mySqlCommand.Parameters["@flade2"].Value = 0;
							mySqlCommand.Parameters["@flade3"].Value = 0;
							mySqlCommand.Parameters["@flade4"].Value = 0;
							mySqlCommand.Parameters["@flade5"].Value = 0;
							// Only the leading run of locations that share the first location's
							// focus is used; the loop stops at the first different focus. A focus
							// matching toothMatch is stored as tand with an empty region, and its
							// laterality picks the flag, so laterality "2" sets @flade2 to 1. Any
							// other focus is stored as region with an empty tand.
							string curloc = item.Location.Locations[0].Focus;
							foreach (JournalLocationObject loc in item.Location.Locations) {
								if (!curloc.Equals(loc.Focus)) {
									break; // atm. we're not interested in anything else than same location with different surfaces
								}
								if (toothMatch.IsMatch(loc.Focus)) {
									mySqlCommand.Parameters["@region"].Value = "";
									mySqlCommand.Parameters["@tand"].Value = loc.Focus;
									// We are interested in surfaces if it's only one tooth
									if (loc.Laterality != null) {
										mySqlCommand.Parameters["@flade" + loc.Laterality.Trim()].Value = 1;
									}
								} else {
									mySqlCommand.Parameters["@region"].Value = loc.Focus;
									mySqlCommand.Parameters["@tand"].Value = "";
								}
							}
						} catch (Exception e) {
							log.Error(longname+ " : Patient with pId : "+ patient.PatientId + ", cannot handle locations data.");
							log.Error(longname+ " : Exception : " + e.ToString());
						}
						try {
							// Runs the prepared INSERT with the current parameter values, giving
							// one row.
							mySqlCommand.ExecuteNonQuery();
						}
						catch (SqlException sqlex) {
							// On failure the whole parameter set is logged, so the row that could
							// not be written can be read from the log.
							for (int i = 0; i < sqlex.Errors.Count; i++) {
								log.Error(longname+" : Insert diagnose : Index #" + i + "\n" + "Message: " + sqlex.Errors[i].Message + "\n" +
								          "LineNumber: " + sqlex.Errors[i].LineNumber + "\n" +
								          "Source: " + sqlex.Errors[i].Source + "\n" +
								          "Procedure: " + sqlex.Errors[i].Procedure + "\n");
							}
							log.Error(longname + " : Cannot insert intervention statistic for pId : " + patient.PatientId);
							log.Error(longname+" : Exception : "+sqlex.Message);
							log.Error(longname+" : Values to be inserted:");
							// A null parameter value is logged as an empty text.
							foreach (SqlParameter sp in mySqlCommand.Parameters) {
								log.Error(longname+" : Parameter ("+sp.ParameterName+") : "+Convert.ToString(sp.Value));
							}
						}
					}
					log.Debug(longname+" : Processing patient "+patient.PatientId + " - " + patient.Firstname + " " + patient.Lastname);
				}
				

			} catch (Exception e) {
				log.Error(longname + " : Patient : " + patient.PatientId);
				log.Error(longname+" : Exception during processing of patient journal" + e.Message);
			}
			// Also reached after the outer catch, so an exception inside the item loop does not
			// leave the connection open.
			mySqlConn.Close();

		}

		public override string initDatabaseSQL {
			get {
				// Creates the table with the same columns the INSERT names. aar, maaned, dag and
				// foedselsaar are plain int columns that the INSERT fills with DATEPART.
				return "CREATE TABLE interventiondagsoptaelning ("+Environment.NewLine+"begreb varchar(255), "+Environment.NewLine+"aar int, "+Environment.NewLine+"maaned int, "+Environment.NewLine+"dag int,"+Environment.NewLine+"tidsstempel datetime,"+Environment.NewLine+"behandler varchar(255),"+Environment.NewLine+"behandlerid int,"+Environment.NewLine+"klinik varchar(255),"+Environment.NewLine+"klinikid int,"+Environment.NewLine+"kommunekode int,"+Environment.NewLine+"foedselsaar int,"+Environment.NewLine+"cpr char(10),"+Environment.NewLine+"patientstatus varchar(255),"+Environment.NewLine+"region varchar(255),"+Environment.NewLine+"tand char(4),"+Environment.NewLine+"flade1 int,"+Environment.NewLine+"flade2 int,"+Environment.NewLine+"flade3 int,"+Environment.NewLine+"flade4 int,"+Environment.NewLine+"flade5 int,"+Environment.NewLine+"stamklinik varchar(255),"+Environment.NewLine+"stamklinikid int,"+Environment.NewLine+"ortoklinik varchar(255),"+Environment.NewLine+"ortoklinikid int,"+Environment.NewLine+"skoledistrikt int,"+Environment.NewLine+"skolekode int,"+Environment.NewLine+"status varchar(255),"+Environment.NewLine+"statuskode varchar(255)"+Environment.NewLine+")"+Environment.NewLine;
			}
		}
	}
}
