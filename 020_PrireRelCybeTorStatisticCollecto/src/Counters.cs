using System;
using System.Collections.Generic;
using PrireRel.Journal;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.StatisticCollector
{
    /// <summary>
    /// Statistikkeren man kommer til at le ad for den ER syg
    /// </summary>
    internal static class Counters
    {
        
        #region Static Methods

        /// <summary>
        /// Unikke overflader for tænder, med opsplitning på behandler, både for børne og voksentænder
        /// Filterne bruges til at skære i resultatet inden der bliver startet på optællingen
        /// </summary>
        /// <param name="bjilist"></param>
        /// <returns></returns>
        public static List<StatResultItem> DistinctFacesCounter(List<JournalBaseItem> bjilist, bool permanent, bool primary)
        {
            // Faces already counted, shared across every clinician.
            List<int> facecounter = new List<int>();
            // One result per clinician id, incremented as new faces are found.
            var ecounter = new Dictionary<int, StatResultItem>();
            foreach (JournalBaseItem jbi in bjilist)
            {
                foreach (JournalLocationObject jlo in jbi.Location.Locations)
                {
                    if (!IsRoot(jlo) && !IsTissue(jlo))
                    {
                        //Løb alle locations igennem og find anatomi hvor der er værdi
                        int anoid = LastWholeTooth(jlo);
                        if (anoid != -1)
                        {

                            var lasteinfo = PrimaryFace(jlo);
                            if (lasteinfo != -1)
                            {
                                
                                // Both flags set counts every tooth; otherwise permanent keeps
                                // only permanent teeth and primary keeps only the rest. With
                                // neither flag set, nothing is filtered out.
                                if ((permanent && primary) || ((!permanent || JournalHelper.PermanentTooth(jlo.AnatomyId)) && (!primary || !JournalHelper.PermanentTooth(jlo.AnatomyId))))
                                {
                                    // The seen list spans all items and all clinicians, so a face
                                    // counts once in total and goes to the clinician of the first
                                    // item that names it.
                                    if (!facecounter.Contains(lasteinfo))
                                    {
                                        int user = getUserIdFromJournalItemStatus(jbi);
                                        if (ecounter.ContainsKey(user))
                                        {
                                            ecounter[user].Counter += 1;
                                        }
                                        else
                                        {
                                            StatResultItem sri = new StatResultItem();
                                            sri.Behandler = getUserIdFromJournalItemStatus(jbi);
                                            sri.Counter = 1;
                                            ecounter.Add(user, sri);
                                        }
                                        facecounter.Add(lasteinfo);
                                    }
                                }
                            }
                        }
                    }
                }
            }
            // Order of results follows the order in which each clinician was first met.
            return new List<StatResultItem>(ecounter.Values);
        }

        /// <summary>
        /// En statistiker der viser hvilke forskellige sks koder man har i systemet, med opdeling på behandler
        /// Den laver en liste over de sks koder der indgår skjuler alle duplikater af dem og 
        /// splitter dem så op pr. behandler. Man vinder her
        /// </summary>
        /// <param name="bjilist"></param>
        /// <returns></returns>
        internal static List<StatResultItem> DistinctSKSByPatient(List<JournalBaseItem> bjilist)
        {
            // Codes are compared in upper case, so codes differing only in case count once.
            List<string> sks = new List<string>();
            List<StatResultItem> srilist = new List<StatResultItem>();
            foreach (JournalBaseItem jbi in bjilist)
            {
                // Only the first item with each code gives a result, credited to that item's
                // clinician.
                if (!sks.Contains(jbi.SKSCode.ToUpper()))
                {
                    StatResultItem sri = new StatResultItem();
                    sri.Behandler = getUserIdFromJournalItemStatus(jbi);
                    sri.Counter = 1;
                    srilist.Add(sri);
                    sks.Add(jbi.SKSCode.ToUpper());
                }
            }
            return srilist;
        }
        
        /// <summary>
        /// For hver behandler tælles antallet af behandlinger. Bruges fx til antallet af revisitter
        /// </summary>
        /// <param name="bjis"></param>
        /// <returns></returns>
        internal static List<StatResultItem> SimpleCounter(List<JournalBaseItem> bjis)
        {
            // Each item gives its own result with a count of one; several results may share a
            // clinician.
            List<StatResultItem> statlist = new List<StatResultItem>();
            foreach (JournalBaseItem bji in bjis)
            {
                StatResultItem sri = new StatResultItem();
                int user = getUserIdFromJournalItemStatus(bji);
                sri.Counter = 1;
                sri.Behandler = user;
                statlist.Add(sri);
            }
            return statlist;
        }

        /// <summary>
        /// For hver behandler tælles antallet af behandlinger. Bruges til AFU statistik der kun tæller de første AFV'er
        /// MÅ KUN BRUGES MED OPHÆNGNINGSLOGIK, der henter en liste afveloverfumpet
        /// </summary>
        /// <param name="bji"></param>
        /// <returns></returns>
        internal static StatResultItem ConstantCounter(List<JournalBaseItem> bji)
        {
            // Only the first item counts, so the list must already hold the wanted items in the
            // right order. An empty list gives null.
            if (bji.Count > 0)
            {
                StatResultItem sri = new StatResultItem();
                int user = getUserIdFromJournalItemStatus(bji[0]);
                sri.Counter = 1;
                sri.Behandler = user;
                return sri;
            }
            return null;
        }

        /// <summary>
        /// Laver en unik optælling pr journaldag
        /// </summary>
        /// <param name="list"></param>
        /// <returns></returns>
        internal static List<StatResultItem> ConstantCounterMaxOneEachDay(List<JournalBaseItem> list)
        {
            // Days are keyed as yyyyMMdd from the date of the last status entry; only the first
            // item of each day counts, whoever the clinician.
            List<string> dates = new List<string>();
            List<StatResultItem> srilist = new List<StatResultItem>();
            foreach (JournalBaseItem jbi in list)
            {
                // Needs at least one status history entry, otherwise the index is out of range.
                if (!dates.Contains(jbi.statusHistory[jbi.statusHistory.Count - 1].Documented.Date.ToString("yyyyMMdd")))
                {
                    StatResultItem sri = new StatResultItem();
                    sri.Behandler = getUserIdFromJournalItemStatus(jbi);
                    sri.Counter = 1;
                    srilist.Add(sri);
                    dates.Add(jbi.statusHistory[jbi.statusHistory.Count - 1].Documented.Date.ToString("yyyyMMdd"));
                }
            }
            return srilist;
        }
        /// <summary>
        /// Laver en unik optælling pr journaldag
        /// </summary>
        /// <param name="list"></param>
        /// <returns></returns>
        internal static List<StatResultItem> ConstantCounterMaxOneEachDayToothCounter(List<JournalBaseItem> list,bool permanent, bool primary)
        {
            List<string> dates = new List<string>();
            List<StatResultItem> srilist = new List<StatResultItem>();
            
            foreach (JournalBaseItem jbi in list)
            {
                // Days already counted are skipped before the locations are looked at.
                if (!dates.Contains(jbi.statusHistory[jbi.statusHistory.Count - 1].Documented.Date.ToString("yyyyMMdd")))
                {
                    foreach (JournalLocationObject jlo in jbi.Location.Locations)
                    {
                        if (!IsRoot(jlo) && !IsTissue(jlo))
                        {
                            //Løb alle locations igennem og find anatomi hvor der er værdi
                            int anoid = LastWholeTooth(jlo);
                            if (anoid != -1)
                            {
                                // Same permanent and primary filter as for faces, applied to the
                                // tooth found from the focus.
                                if ((permanent && primary) || ((!permanent || JournalHelper.PermanentTooth(anoid)) && (!primary || !JournalHelper.PermanentTooth(anoid))))
                                {
                                    if (!dates.Contains(jbi.statusHistory[jbi.statusHistory.Count - 1].Documented.Date.ToString("yyyyMMdd")))
                                    {
                                        StatResultItem sri = new StatResultItem();
                                        sri.Behandler = getUserIdFromJournalItemStatus(jbi);
                                        sri.Counter = 1;
                                        srilist.Add(sri);
                                        // Once a day is recorded, later locations of the same item
                                        // and later items on that day add nothing.
                                        dates.Add(jbi.statusHistory[jbi.statusHistory.Count - 1].Documented.Date.ToString("yyyyMMdd"));
                                    }
                                }

                            }
                        }
                    }

                }
            }
            return srilist;
        }

        public static List<StatResultItem> DistinctSKSByPatientWeighted(List<JournalBaseItem> list, Dictionary<string, int> weights)
        {
            List<string> sks = new List<string>();
            List<StatResultItem> srilist = new List<StatResultItem>();
            foreach (JournalBaseItem jbi in list)
            {
                if (!sks.Contains(jbi.SKSCode.ToUpper()))
                {
                    StatResultItem sri = new StatResultItem();
                    sri.Behandler = getUserIdFromJournalItemStatus(jbi);
                    // The weight lookup uses the code as written, not the upper-cased form used
                    // for the duplicate check, so the key must match the item's casing exactly.
                    if (weights.ContainsKey(jbi.SKSCode))
                    {
                        sri.Counter = weights[jbi.SKSCode];
                    }
                    else
                    {
                        // Every code that gets counted must have a weight; a missing one stops the
                        // whole count.
                        throw new ApplicationException(String.Format("Missing sks code : {0}", jbi.SKSCode));
                    }
                    srilist.Add(sri);
                    sks.Add(jbi.SKSCode.ToUpper());
                }
            }
            return srilist;
        }

        public static List<StatResultItem> ByPatientWeighted(List<JournalBaseItem> list, Dictionary<string, int> weights)
        {
            List<StatResultItem> srilist = new List<StatResultItem>();
            foreach (JournalBaseItem jbi in list)
            {
                StatResultItem sri = new StatResultItem();
                sri.Behandler = getUserIdFromJournalItemStatus(jbi);
                // Each item counts with its code's weight, with no removal of duplicates.
                if (weights.ContainsKey(jbi.SKSCode))
                {
                    sri.Counter = weights[jbi.SKSCode];
                }
                else
                {
                    throw new ApplicationException(String.Format("Missing sks code : {0}", jbi.SKSCode));
                }
                srilist.Add(sri);
            }
            return srilist;
        }
        
        /// <summary>
        /// Unikke tænder, med opsplitning på behandler, både for børne og voksentænder
        /// Filterne bruges til at skære i resultatet inden der bliver startet på optællingen
        /// </summary>
        /// <param name="list"></param>
        /// <returns></returns>
        internal static List<StatResultItem> DistinctToothCounter(List<JournalBaseItem> list, bool permanent, bool primary)
        {

            // Teeth already counted, shared across clinicians, so each tooth counts once in total.
            List<int> toothcounter = new List<int>();
            var ecounter = new Dictionary<int, StatResultItem>();
            foreach (JournalBaseItem jbi in list)
            {
                foreach (JournalLocationObject jlo in jbi.Location.Locations)
                {
                    // Roots and excluded tissue are never counted as teeth.
                    if (!IsRoot(jlo) && !IsTissue(jlo))
                    {
                        //Løb alle locations igennem og find anatomi hvor der er værdi
                        int anoid = LastWholeTooth(jlo);
                        if (anoid != -1)
                        {
                            //Kun en intervention pr tand og kun (hvis booleanen er sat) pr behandlet tand.
                            if ((permanent && primary) || ((!permanent || JournalHelper.PermanentTooth(anoid)) && (!primary || !JournalHelper.PermanentTooth(anoid))))
                            {
                                // The first item naming a tooth wins the count for its clinician.
                                if (!toothcounter.Contains(anoid))
                                {
                                    int user = getUserIdFromJournalItemStatus(jbi);
                                    if (ecounter.ContainsKey(user))
                                    {
                                        ecounter[user].Counter += 1;
                                    }
                                    else
                                    {
                                        StatResultItem sri = new StatResultItem();
                                        sri.Behandler = getUserIdFromJournalItemStatus(jbi);
                                        sri.Counter = 1;
                                        ecounter.Add(user, sri);
                                    }
                                    toothcounter.Add(anoid);
                                }
                            }
                        }
                    }
                }
            }
            return new List<StatResultItem>(ecounter.Values);
        }

        /// <summary>
        /// Finder ud af om et location object er en rod
        /// </summary>
        /// <param name="jlo"></param>
        /// <returns></returns>
        private static bool IsRoot(JournalLocationObject jlo)
        {
            // Focus codes longer than eight characters are treated as roots.
            if (jlo.FocusSksCode.Length > 8)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Finder et location objects sidste faktiske værdi, uden hensyntag til Laterality
        /// </summary>
        /// <param name="jlo"></param>
        /// <returns></returns>
        private static int LastWholeTooth(JournalLocationObject jlo)
        {
            // -1 means the focus name gave no tooth.
            int ana = JournalHelper.CalcAnatomiIdFromToothName(jlo.Focus);
            if (ana != -1)
            {
                return ana;
            }
            return -1;
        }

        /// <summary>
        /// Finder ud af om et location object er en ting som bruger mener ikke skal med i statistik
        /// </summary>
        /// <param name="jlo"></param>
        /// <returns></returns>
        private static bool IsTissue(JournalLocationObject jlo)
        {
            bool isTissue = false;

            // A null location is rejected rather than treated as not tissue.
            if (jlo == null) { throw new ArgumentNullException("jlo"); }

            // Matching ignores case and only looks at the start of the laterality code.
            if (jlo.LateralitySksCode != null
                && jlo.LateralitySksCode.StartsWith("TMTBBA09", StringComparison.OrdinalIgnoreCase))
            {
                isTissue = true;
            }
            
            return isTissue;
        }

        /// <summary>
        /// Returnerer anatomi id'et for den første information, der findes om en kode ud fra location elementets information
        /// Man finder aldrig Buko, Mesio, distio eller Dista, man skal finde hele tanden
        /// </summary>
        /// <param name="lok"></param>
        /// <returns></returns>
        private static int PrimaryFace(JournalLocationObject lok)
        {
            // A location with an empty laterality has no face and is left out of face counts.
            if (lok.Laterality == "")
            {
                return -1;
            }
            if (IsTissue(lok))
            {
                return -1;
            }
            // With no laterality code there is nothing to narrow, so the location's own anatomy id
            // is used.
            if (lok.LateralitySksCode == null)
            {
                return lok.AnatomyId;
            }
            // Laterality codes of eight characters or fewer are used as they stand and the
            // location's own anatomy id is the face.
            if (lok.LateralitySksCode != null && lok.LateralitySksCode.Length <= 8)
            {
                return lok.AnatomyId;
            }
            if (lok.LateralitySksCode != null)
            {
                // Only the first eight characters are compared, so longer laterality codes fall
                // back to the shorter code they start with.
                string sks = lok.LateralitySksCode.Substring(0, 8);
                var ana = LastWholeTooth(lok);
                // Without a whole tooth there is no starting id for the search.
                if (ana == -1) return -1;

                //Søg efter den hele materiale.
                for (int anaid = ana; anaid < (ana + 5); anaid++)
                {
                    // Looks up to five consecutive anatomy ids starting at the whole tooth, e.g.
                    // tooth id 40 checks 40 to 44, and returns the first entry with the same focus
                    // code whose laterality code equals the first eight characters of this one.
                    var jlocel = (JournalLocationObject)DataManagerFactory.JournalEntryDataManager.Locations[anaid + ""];
                    if (jlocel.FocusSksCode.Equals(lok.FocusSksCode, StringComparison.OrdinalIgnoreCase)
                        && sks.Equals(jlocel.LateralitySksCode, StringComparison.OrdinalIgnoreCase))
                    {
                        return jlocel.AnatomyId;
                    }
                }
            }
            return -1;
        }
        
        /// <summary>
        /// Returns the id of the user who documented the item's status; the item must be a
        /// diagnose, material or intervention item.
        /// </summary>
        internal static int getUserIdFromJournalItemStatus(JournalBaseItem item)
        {
            if (item is DiagnoseItem)
            {
                return ((DiagnoseItem)item).Status.Documented.UserId;
            }
            if (item is MaterialItem)
            {
                return ((MaterialItem)item).Status.Documented.UserId;
            }
            if (item is InterventionItem)
            {
                return ((InterventionItem)item).Status.Documented.UserId;
            }
            // Any other item type stops the count.
            throw new NotSupportedException("Item was not recognized as either diagnose, intervention or material " + item);

        }

        #endregion
    }
}
