/*
 * Exports one month of diagnoses and interventions into four pairs of text files, writing each
 * action as a URL-query-style line of item id, description, user, session, action time and item
 * type. before opens the eight writers for the month and fills the focus-code group lists and
 * ignoreSKS. processPatient runs between before and after, once per patient: it collects view
 * lines (one per diagnosis location) and buy lines (one per intervention location) in local lists,
 * then appends them to the shared writers under a lock per writer. after flushes and closes all
 * eight writers. The four variants differ only in how item ids and descriptions are built.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using PrireRel.CybeTor.Journal.BM.Model;
using System.IO;
using System.Windows.Forms;
using System.Web;
using System.Web.Util;

namespace PrireRel.CybeTor.StatisticCollector
{
    /// <summary>
    /// Plugin whose state is static, so every instance and every processPatient call writes to the
    /// same writers and reads the same code lists.
    /// </summary>
    class Easyrec : AbstractStatisticPlugin
    {

        /// <summary>
        /// Focus-code groups used by variant 3. Together the four lists hold the 52 codes TMTBAA01
        /// to TMTBAA52, and each code is in exactly one list, so at most one group replacement
        /// applies to a location.
        /// </summary>
        protected static List<String> overkaebeHoejre;
        protected static List<String> underkaebeHoejre;

        protected static List<String> overkaebeVenstre;
        protected static List<String> underkaebeVenstre;

        protected static List<String> ignoreSKSSKS = new List<string>(1000);

        /// <summary>
        /// Writers for each variant's view and buy file. They are null until before runs and closed
        /// by after.
        /// </summary>
        protected static StreamWriter easyrecfileview_v1;
        protected static StreamWriter easyrecfilebuy_v1;

        protected static StreamWriter easyrecfileview_v2;
        protected static StreamWriter easyrecfilebuy_v2;

        protected static StreamWriter easyrecfileview_v3;
        protected static StreamWriter easyrecfilebuy_v3;

        protected static StreamWriter easyrecfileview_v4;
        protected static StreamWriter easyrecfilebuy_v4;

        public override string longname
        {
            get { return "EASYRECS dump"; }
        }

        public override string description
        {
            get { return "Udtræk til analyse, her er ikke noget at komme efter :-)"; }
        }

        /// <summary>
        /// Empty, so the plugin names no tables.
        /// </summary>
        public override string tablesInStatistic
        {
            get { return ""; }
        }


        public override int majorversion
        {
            get { return 1; }
        }
        public override int minorversion
        {
            get { return 0; }
        }

        public override void before(DateTime date)
        {            
            String version = "-V1-";
            // Paths are relative to the working directory and the month is not zero-padded, so
            // March of year Y gives easyrectview-V1-Y-3.txt. This StreamWriter constructor
            // overwrites an existing file with the same name.
            easyrecfileview_v1 = new StreamWriter(@".\easyrectview" + version + date.Year.ToString() + "-" + date.Month.ToString() + ".txt");
            easyrecfilebuy_v1 = new StreamWriter(@".\easyrectbuy" + version + date.Year.ToString() + "-" + date.Month.ToString() + ".txt");
            version = "-V2-";
            easyrecfileview_v2 = new StreamWriter(@".\easyrectview" + version + date.Year.ToString() + "-" + date.Month.ToString() + ".txt");
            easyrecfilebuy_v2 = new StreamWriter(@".\easyrectbuy" + version + date.Year.ToString() + "-" + date.Month.ToString() + ".txt");
            version = "-V3-";
            easyrecfileview_v3 = new StreamWriter(@".\easyrectview" + version + date.Year.ToString() + "-" + date.Month.ToString() + ".txt");
            easyrecfilebuy_v3 = new StreamWriter(@".\easyrectbuy" + version + date.Year.ToString() + "-" + date.Month.ToString() + ".txt");
            version = "-V4-";
            easyrecfileview_v4 = new StreamWriter(@".\easyrectview" + version + date.Year.ToString() + "-" + date.Month.ToString() + ".txt");
            easyrecfilebuy_v4 = new StreamWriter(@".\easyrectbuy" + version + date.Year.ToString() + "-" + date.Month.ToString() + ".txt");

            // Capacity 10 is only a starting size; the list grows to hold 13 codes.
            overkaebeHoejre = new List<string>(10);
            overkaebeHoejre.Add("TMTBAA45");
            overkaebeHoejre.Add("TMTBAA46");
            overkaebeHoejre.Add("TMTBAA47");
            overkaebeHoejre.Add("TMTBAA48");
            overkaebeHoejre.Add("TMTBAA49");
            overkaebeHoejre.Add("TMTBAA50");
            overkaebeHoejre.Add("TMTBAA51");
            overkaebeHoejre.Add("TMTBAA52");            
            overkaebeHoejre.Add("TMTBAA16");
            overkaebeHoejre.Add("TMTBAA17");
            overkaebeHoejre.Add("TMTBAA18");
            overkaebeHoejre.Add("TMTBAA19");
            overkaebeHoejre.Add("TMTBAA20");
            
            underkaebeHoejre = new List<string>(10);
            underkaebeHoejre.Add("TMTBAA29");
            underkaebeHoejre.Add("TMTBAA30");
            underkaebeHoejre.Add("TMTBAA31");
            underkaebeHoejre.Add("TMTBAA32");
            underkaebeHoejre.Add("TMTBAA33");
            underkaebeHoejre.Add("TMTBAA34");
            underkaebeHoejre.Add("TMTBAA35");
            underkaebeHoejre.Add("TMTBAA36");            
            underkaebeHoejre.Add("TMTBAA06");
            underkaebeHoejre.Add("TMTBAA07");
            underkaebeHoejre.Add("TMTBAA08");
            underkaebeHoejre.Add("TMTBAA09");
            underkaebeHoejre.Add("TMTBAA10");
            
            overkaebeVenstre = new List<string>(10);
            overkaebeVenstre.Add("TMTBAA37");
            overkaebeVenstre.Add("TMTBAA38");
            overkaebeVenstre.Add("TMTBAA39");
            overkaebeVenstre.Add("TMTBAA40");
            overkaebeVenstre.Add("TMTBAA41");
            overkaebeVenstre.Add("TMTBAA42");
            overkaebeVenstre.Add("TMTBAA43");
            overkaebeVenstre.Add("TMTBAA44");
            overkaebeVenstre.Add("TMTBAA11");
            overkaebeVenstre.Add("TMTBAA12");
            overkaebeVenstre.Add("TMTBAA13");
            overkaebeVenstre.Add("TMTBAA14");
            overkaebeVenstre.Add("TMTBAA15");
            
            underkaebeVenstre = new List<string>(10);
            underkaebeVenstre.Add("TMTBAA21");
            underkaebeVenstre.Add("TMTBAA22");
            underkaebeVenstre.Add("TMTBAA23");
            underkaebeVenstre.Add("TMTBAA24");
            underkaebeVenstre.Add("TMTBAA25");
            underkaebeVenstre.Add("TMTBAA26");
            underkaebeVenstre.Add("TMTBAA27");
            underkaebeVenstre.Add("TMTBAA28");            
            underkaebeVenstre.Add("TMTBAA01");
            underkaebeVenstre.Add("TMTBAA02");
            underkaebeVenstre.Add("TMTBAA03");
            underkaebeVenstre.Add("TMTBAA04");
            underkaebeVenstre.Add("TMTBAA05");          

            // A diagnosis whose SKS code is in this list produces no view or buy lines.
            ignoreSKS.Add("TMTAR04");
            ignoreSKS.Add("TMTJOUR001");
            ignoreSKS.Add("TMTJOUR002");
            ignoreSKS.Add("TMTTMPD4w");
            ignoreSKS.Add("AT01");
            ignoreSKS.Add("AUX31");
            ignoreSKS.Add("AUX32");
            ignoreSKS.Add("AUX34");
            ignoreSKS.Add("AUX35");
            ignoreSKS.Add("AUX43");
            ignoreSKS.Add("TMTTMPI1u");
            ignoreSKS.Add("DZ009F");
            ignoreSKS.Add("DZ012");
            ignoreSKS.Add("DZ008");
            ignoreSKS.Add("TMTTMPD4u");
            ignoreSKS.Add("TMTAR02");
            ignoreSKS.Add("AAF5");
            ignoreSKS.Add("BEKX");
        }

        public override void after(DateTime date)
        {
            // Each writer is flushed and closed, so a later write to it fails until before opens
            // new ones. Calling after before any call to before fails on the null fields.
            easyrecfileview_v1.Flush();
            easyrecfileview_v1.Close();
            easyrecfilebuy_v1.Flush();
            easyrecfilebuy_v1.Close();
            easyrecfileview_v2.Flush();
            easyrecfileview_v2.Close();
            easyrecfilebuy_v2.Flush();
            easyrecfilebuy_v2.Close();
            easyrecfileview_v3.Flush();
            easyrecfileview_v3.Close();
            easyrecfilebuy_v3.Flush();
            easyrecfilebuy_v3.Close();
            easyrecfileview_v4.Flush();
            easyrecfileview_v4.Close();
            easyrecfilebuy_v4.Flush();
            easyrecfilebuy_v4.Close();
        }

        public override int runWeek(DateTime week)
        {
            throw new NotImplementedException();
        }

        public override int runDay(DateTime month)
        {
            throw new NotImplementedException();
        }

        protected override void processPatient(PrireRel.CybeTor.Journal.BM.ContinuationBusinessManager cbm, PrireRel.CybeTor.Patient.DL.PatientObject patient, DateTime date)
        {
            updateStatus("Processing patient " + patient.PatientId + " - " + patient.Firstname + " " + patient.Lastname);


            // Lines are buffered per patient, so the shared writers are only touched inside the
            // locks at the end.
            List<String> easyrecviewlinesbuy_v1 = new List<string>(10);
            List<String> easyrecbuylinesbuy_v1 = new List<string>(10);

            List<String> easyrecviewlinesbuy_v2 = new List<string>(10);
            List<String> easyrecbuylinesbuy_v2 = new List<string>(10);

            List<String> easyrecviewlinesbuy_v3 = new List<string>(10);
            List<String> easyrecbuylinesbuy_v3 = new List<string>(10);

            List<String> easyrecviewlinesbuy_v4 = new List<string>(10);
            List<String> easyrecbuylinesbuy_v4 = new List<string>(10);

            int patientId = patient.PatientId;
            // userid is always the patient id, while sessionid below is taken from each diagnosis.
            string userid = patientId.ToString();

            // v1
            foreach (DiagnoseItem di in cbm.Diagnoses)
            {
                if (ignoreSKS.Contains(di.SKSCode))
                {
                    continue;
                }

                // A diagnosis with no interventions produces no lines at all, not even a view
                // line.
                if (di.Interventions.Count == 0) continue;

                // Picks the status with the earliest Decided date among those that have one. With
                // statuses decided on day 10 and day 3, the day-3 status wins, and its date
                // becomes the action time of the view lines.
                DiagnoseStatusItem dsi = null;
                for (int x = 0; x < di.statusHistory.Count; x++)
                {
                    DiagnoseStatusItem temp = (DiagnoseStatusItem)di.statusHistory[x];
                    if (temp.Decided != null)
                    {
                        if (dsi == null) dsi = temp;
                        if (temp.Decided.Date < dsi.Decided.Date)
                            dsi = temp;
                    }

                }
                if (dsi == null) continue;
                // Diagnoses are kept only when InCurrentMonth accepts the earliest decided date
                // for the run date.
                if (!InCurrentMonth(dsi.Decided.Date, date)) continue;
                // patientId is reused here for the diagnosis's GepjId, which becomes the session
                // id of every line for this diagnosis.
                patientId = di.GepjId;
                string sessionid = patientId.ToString();


                // Only consecutive repeats are dropped: focus codes A, A, B, A give view lines for
                // A, B and A.
                String lastVal = "";

                String lastsksvalue = "";

                // v1 & v2
                foreach (PrireRel.Journal.JournalLocationObject jo in di.Location.Locations)
                {
                    lastsksvalue = jo.FocusSksCode;
                    DateTime bdate = dsi.Decided.Date;

                    // A location whose focus code is the empty string matches the initial lastVal,
                    // so it gives no view line.
                    if (!lastVal.Equals(jo.FocusSksCode))
                    {
                        lastVal = jo.FocusSksCode;

                        String itemid = di.SKSCode + "_" + jo.FocusSksCode;
                        String itemdescription = di.Term + " - " + jo.Focus;

                        //v1 & v2
                        //view
                        easyrecviewlinesbuy_v1.Add(getviewactionString(sessionid, di.SKSCode + "_" + jo.FocusSksCode, itemdescription, userid, bdate, "DIAGNOSE"));
                        // Variants 1 and 2 get identical view lines, with the item id built as
                        // diagnosis code, underscore, focus code.
                        easyrecviewlinesbuy_v2.Add(getviewactionString(sessionid, di.SKSCode + "_" + jo.FocusSksCode, itemdescription, userid, bdate, "DIAGNOSE"));

                        // v3 & v4
                        itemid = di.SKSCode + "_" + jo.FocusSksCode;
                        itemdescription = di.Term + " - " + jo.Focus;

                        // Variant 3 replaces the focus code with one of the group suffixes OKH,
                        // UKH, OKV or UKV when the code is in a group list; otherwise it keeps
                        // diagnosis code, underscore, focus code.
                        if (overkaebeHoejre.Contains(jo.FocusSksCode))
                        {
                            itemid = di.SKSCode + "_" + "OKH";
                            itemdescription = di.Term + " - Overkæbe højre";
                        }
                        if (underkaebeHoejre.Contains(jo.FocusSksCode))
                        {
                            itemid = di.SKSCode + "_" + "UKH";
                            itemdescription = di.Term + " - Underkæbe højre";
                        }
                        if (overkaebeVenstre.Contains(jo.FocusSksCode))
                        {
                            itemid = di.SKSCode + "_" + "OKV";
                            itemdescription = di.Term + " - Overkæbe venstre";
                        }
                        if (underkaebeVenstre.Contains(jo.FocusSksCode))
                        {
                            itemid = di.SKSCode + "_" + "UKV";
                            itemdescription = di.Term + " - Underkæbe venstre";
                        }

                        easyrecviewlinesbuy_v3.Add(getviewactionString(sessionid, itemid, itemdescription, userid, bdate, "DIAGNOSE"));
                        // Variant 4 ignores the location and uses the bare diagnosis code and
                        // term, so several locations yield repeated identical items.
                        easyrecviewlinesbuy_v4.Add(getviewactionString(sessionid, di.SKSCode, di.Term, userid, bdate, "DIAGNOSE"));

                    }

                    // This loop is nested inside the diagnosis location loop, so all intervention
                    // lines are built again for every location of the diagnosis.
                    foreach (InterventionItem ii in di.Interventions)
                    {
                        // Buy lines take their time from the intervention's own decided status,
                        // not from the diagnosis status chosen above.
                        DateTime bdate2 = ii.Status.Decided.Date;
                        //v1

                        if (!ignoreSKS.Contains(di.SKSCode))
                        {
                            String lastValI = "";

                            foreach (PrireRel.Journal.JournalLocationObject joi in ii.Location.Locations)
                            {
                                lastsksvalue = joi.FocusSksCode;


                                // Same consecutive-repeat rule as for diagnosis locations, reset
                                // for each intervention.
                                if (!lastValI.Equals(joi.FocusSksCode))
                                {
                                    lastValI = joi.FocusSksCode;
                                    // lastsksvalue now holds the focus text, which is the default
                                    // variant 3 description suffix below.
                                    lastsksvalue = joi.Focus;

                                    String itemid = ii.SKSCode + "_" + joi.FocusSksCode;
                                    String itemdescription = ii.Term + " - " + joi.Focus;

                                    easyrecbuylinesbuy_v1.Add(getbuyactionString(sessionid, itemid, itemdescription, userid, bdate2, "INTERVENTION"));
                                    // Variant 2 keeps the focus in the description but uses the
                                    // bare intervention code as item id.
                                    easyrecbuylinesbuy_v2.Add(getbuyactionString(sessionid, ii.SKSCode, itemdescription, userid, bdate2, "INTERVENTION"));

                                    // v3
                                    itemid = ii.SKSCode + "_" + joi.FocusSksCode;
                                    itemdescription = ii.Term + " - " + lastsksvalue;

                                    // The group checks mirror the diagnosis ones; at most one
                                    // replacement applies because the group lists do not overlap.
                                    if (overkaebeHoejre.Contains(joi.FocusSksCode))
                                    {
                                        itemid = ii.SKSCode + "_" + "OKH";
                                        itemdescription = ii.Term + " - Overkæbe højre";
                                    }
                                    if (underkaebeHoejre.Contains(joi.FocusSksCode))
                                    {
                                        itemid = ii.SKSCode + "_" + "UKH";
                                        itemdescription = ii.Term + " - Underkæbe højre";
                                    }
                                    if (overkaebeVenstre.Contains(joi.FocusSksCode))
                                    {
                                        itemid = ii.SKSCode + "_" + "OKV";
                                        itemdescription = ii.Term + " - Overkæbe venstre";
                                    }
                                    if (underkaebeVenstre.Contains(joi.FocusSksCode))
                                    {
                                        itemid = ii.SKSCode + "_" + "UKV";
                                        itemdescription = ii.Term + " - Underkæbe venstre";
                                    }

                                    easyrecbuylinesbuy_v3.Add(getbuyactionString(sessionid, itemid, itemdescription, userid, bdate2, "INTERVENTION"));
                                    // Variant 4 buy lines use the diagnosis code as item id with
                                    // the intervention term, so they match the variant 4 view
                                    // items.
                                    easyrecbuylinesbuy_v4.Add(getbuyactionString(sessionid, di.SKSCode, ii.Term, userid, bdate2, "INTERVENTION"));
                                }
                            }
                        }
                    }
                }
            }
            // The buy lines of a variant are written only when the same variant has view lines.
            if (easyrecviewlinesbuy_v1.Count > 0)
            {
                // The lock keeps one patient's lines together in the file when patients are
                // processed in parallel, and Flush after each patient pushes them to disk.
                lock (easyrecfileview_v1)
                {
                    // view
                    foreach (String si in easyrecviewlinesbuy_v1)
                    {
                        easyrecfileview_v1.WriteLine(si);
                    }
                    easyrecfileview_v1.Flush();
                }
                lock (easyrecfilebuy_v1)
                {
                    // buy
                    foreach (String si in easyrecbuylinesbuy_v1)
                    {
                        easyrecfilebuy_v1.WriteLine(si);
                    }
                    easyrecfilebuy_v1.Flush();
                }
            }

            if (easyrecviewlinesbuy_v2.Count > 0)
            {
                lock (easyrecfileview_v2)
                {
                    // view
                    foreach (String si in easyrecviewlinesbuy_v2)
                    {
                        easyrecfileview_v2.WriteLine(si);
                    }
                    easyrecfileview_v2.Flush();
                }
                lock (easyrecfilebuy_v2)
                {
                    // buy
                    foreach (String si in easyrecbuylinesbuy_v2)
                    {
                        easyrecfilebuy_v2.WriteLine(si);
                    }
                    easyrecfilebuy_v2.Flush();
                }
            }

            if (easyrecviewlinesbuy_v3.Count > 0)
            {
                lock (easyrecfileview_v3)
                {
                    // view
                    foreach (String si in easyrecviewlinesbuy_v3)
                    {
                        easyrecfileview_v3.WriteLine(si);
                    }
                    easyrecfileview_v3.Flush();
                }
                lock (easyrecfilebuy_v3)
                {
                    // buy
                    foreach (String si in easyrecbuylinesbuy_v3)
                    {
                        easyrecfilebuy_v3.WriteLine(si);
                    }
                    easyrecfilebuy_v3.Flush();
                }
            }

            if (easyrecviewlinesbuy_v4.Count > 0)
            {
                lock (easyrecfileview_v4)
                {
                    // view
                    foreach (String si in easyrecviewlinesbuy_v4)
                    {
                        easyrecfileview_v4.WriteLine(si);
                    }
                    easyrecfileview_v4.Flush();
                }
                lock (easyrecfilebuy_v4)
                {
                    // buy
                    foreach (String si in easyrecbuylinesbuy_v4)
                    {
                        easyrecfilebuy_v4.WriteLine(si);
                    }
                    easyrecfilebuy_v4.Flush();
                }
            }
        }


        private string getviewactionString(String sessionid, String itemid, String itemdescriptions, String userid, DateTime actiontime, String itemtype)
        {
            // HttpUtility.UrlEncode escapes the free-text fields, turning spaces into plus signs
            // and non-ASCII letters into UTF-8 percent escapes, so "Term - Focus" becomes
            // "Term+-+Focus". The user and session ids are numeric strings and are left as they
            // are.
            itemdescriptions = HttpUtility.UrlEncode(itemdescriptions);
            itemid = HttpUtility.UrlEncode(itemid);
            // The time is written as day, month, year, hour, minute and second separated by
            // underscores. itemurl and itemimageurl are always empty.
            return String.Format("itemid={0}&itemdescription={1}&userid={2}&sessionid={3}&actiontime={4}&itemtype={5}&itemurl=&itemimageurl=", itemid, itemdescriptions, userid, sessionid, actiontime.ToString("dd_MM_yyyy_HH_mm_ss"), itemtype);
        }

        /// <summary>
        /// Produces exactly the same line format as getviewactionString; only the file it ends up
        /// in differs.
        /// </summary>
        private string getbuyactionString(String sessionid, String itemid, String itemdescriptions, String userid, DateTime actiontime, String itemtype)
        {
            itemdescriptions = HttpUtility.UrlEncode(itemdescriptions);
            itemid = HttpUtility.UrlEncode(itemid);
            return String.Format("itemid={0}&itemdescription={1}&userid={2}&sessionid={3}&actiontime={4}&itemtype={5}&itemurl=&itemimageurl=", itemid, itemdescriptions, userid, sessionid, actiontime.ToString("dd_MM_yyyy_HH_mm_ss"), itemtype);
        }



        /// <summary>
        /// Empty, so the plugin asks for no database setup.
        /// </summary>
        public override string initDatabaseSQL
        {
            get { return ""; }
        }
    }

}
