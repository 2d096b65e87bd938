/*
 * Builds a SCOR schema from a continuation's diagnoses, and writes an edited schema back as new
 * diagnoses and interventions. FillSCORSchemaDataObjectFromContinuation finds the present teeth
 * and expands each into whole-tooth and surface anatomy ids. It then passes one shared list of
 * those ids through a chain of FindSCORCode*Candidates methods. Each method claims the ids it
 * matches and removes them from the list, so the call order decides which code an id gets.
 * TransferSCORSchemaToContinuation first syncs present and absent teeth, then writes codes 0, 1, 2
 * and D in one edit and codes 6 and 7 in a second, skipping locations already recorded. All state
 * is passed in as arguments; the class itself holds only code constants.
 */
using System;
using PrireRel.Journal;
using System.Collections;
using System.Collections.Generic;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.SCOR;

namespace PrireRel.CybeTor.Journal.UI.SCOR
{
    /// <summary>
    /// Has no fields besides the code constants below; the public entry points are static and take
    /// the schema and the ContinuationBusinessManager as arguments.
    /// </summary>
    public class SCORLogic
    {
        /// <summary>
        /// Four of these six codes are used both to recognise existing journal entries and to
        /// create new ones, so changing one changes what is read and what is written. TMTTMPS15 and
        /// KEBA00 are used only when writing.
        /// </summary>
        private const string DIAG_CARIES_INITIALIS = "DK025I";
        private const string DIAG_CARIES_DENTALIS = "DK025";
        private const string DIAG_CARIES_SECUNDA = "DK025H";
        private const string DIAG_CARIES_EXTRACT = "TMTTMPS14";
        private const string DIAG_OTHER_EXTRACT = "TMTTMPS15";
        private const string INTER_EXTRACT = "KEBA00";


        #region Hent Kariesinistiler

        /// <summary>
        /// Claims ids for code 0: for each diagnosis with status TMTABA01 and code DK025I, every
        /// location whose anatomy id is still in arrJLO is added to the result and removed from
        /// arrJLO. The removal is what lets later finders given the same list skip these ids. Ids
        /// are matched exactly, so a surface id and its whole-tooth id are separate entries.
        /// </summary>
        internal static ArrayList FindSCORCode0Candidates(ArrayList arrJLO, DiagnoseCollection colDI)
        {
            ArrayList arrReturn = new ArrayList();
            foreach (DiagnoseItem di in colDI)
            {
                if (di.Status.SKScode == "TMTABA01" && di.SKSCode == DIAG_CARIES_INITIALIS)
                {
                    foreach (JournalLocationObject jlo in di.Location.Locations)
                    {
                        // ArrayList.Contains compares with Equals, so the boxed AnatomyId matches
                        // a boxed int of the same value. An id named twice is taken once, because
                        // it is removed on its first match.
                        if (arrJLO.Contains(jlo.AnatomyId))
                        {
                            arrReturn.Add(jlo.AnatomyId);
                            arrJLO.Remove(jlo.AnatomyId);
                        }
                    }
                }
            }
            return arrReturn;
        }

        #endregion

        #region Hent Karies

        /// <summary>
        /// Same claiming pattern as code 0, for active diagnoses coded DK025 or DK025F.
        /// </summary>
        internal static ArrayList FindSCORCode1Candidates(ArrayList arrJLO, DiagnoseCollection colDI)
        {
            ArrayList arrReturn = new ArrayList();
            foreach (DiagnoseItem di in colDI)
            {
                if (di.Status.SKScode == "TMTABA01" && (di.SKSCode == DIAG_CARIES_DENTALIS || di.SKSCode == "DK025F"))
                {
                    foreach (JournalLocationObject jlo in di.Location.Locations)
                    {
                        if (arrJLO.Contains(jlo.AnatomyId))
                        {
                            arrReturn.Add(jlo.AnatomyId);
                            arrJLO.Remove(jlo.AnatomyId);
                        }
                    }
                }
            }
            return arrReturn;
        }

        #endregion

        #region Hent Sekundærkaries

        /// <summary>
        /// Same claiming pattern as code 0, for active diagnoses coded DK025H.
        /// </summary>
        internal static ArrayList FindSCORCode2Candidates(ArrayList arrJLO, DiagnoseCollection colDI)
        {
            ArrayList arrReturn = new ArrayList();
            foreach (DiagnoseItem di in colDI)
            {
                if (di.Status.SKScode == "TMTABA01" && di.SKSCode == DIAG_CARIES_SECUNDA)
                {
                    foreach (JournalLocationObject jlo in di.Location.Locations)
                    {
                        if (arrJLO.Contains(jlo.AnatomyId))
                        {
                            arrReturn.Add(jlo.AnatomyId);
                            arrJLO.Remove(jlo.AnatomyId);
                        }
                    }
                }
            }
            return arrReturn;
        }

        #endregion

        #region Hent Efterbehandlingsbehov

        /// <summary>
        /// Same claiming pattern for active diagnoses coded TMTTMP0F or DT148T. The first is
        /// compared after ToUpper, so any letter case matches; the second is compared in exact
        /// case.
        /// </summary>
        internal static ArrayList FindSCORCodeDCandidates(ArrayList arrJLO, DiagnoseCollection colDI)
        {
            ArrayList arrReturn = new ArrayList();
            foreach (DiagnoseItem di in colDI)
            {
                if (di.Status.SKScode == "TMTABA01" && (di.SKSCode.ToUpper() == "TMTTMP0F" || di.SKSCode == "DT148T"))
                {
                    foreach (JournalLocationObject jlo in di.Location.Locations)
                    {
                        if (arrJLO.Contains(jlo.AnatomyId))
                        {
                            arrReturn.Add(jlo.AnatomyId);
                            arrJLO.Remove(jlo.AnatomyId);
                        }
                    }
                }
            }
            return arrReturn;
        }

        #endregion

        #region Hent Plast tæthed forkert

        /// <summary>
        /// Claims ids in two ways within one pass over the diagnoses. Diagnoses with status
        /// TMTABA01 or TMTABA05 and one of the listed DT148 codes claim their own location ids one
        /// by one. Separately, each intervention with status TMTABB10 and a listed code claims a
        /// whole tooth: one entry stands for that tooth, and the tooth id and its five following
        /// ids are removed.
        /// </summary>
        internal static ArrayList FindSCORCode3Candidates(ArrayList arrJLO, DiagnoseCollection colDI)
        {
            ArrayList arrReturn = new ArrayList();
            foreach (DiagnoseItem di in colDI)
            {
                if (di.Status.SKScode == "TMTABA01" || di.Status.SKScode == "TMTABA05")
                {
                    if (di.SKSCode == "DT148B" || di.SKSCode == "DT148C" || di.SKSCode == "DT148D" || di.SKSCode == "DT148E" ||
                                 di.SKSCode == "DT148F" || di.SKSCode == "DT148H" || di.SKSCode == "DT148I" || di.SKSCode == "DT148J" ||
                                 di.SKSCode == "DT148K" || di.SKSCode == "DT148L")
                    {
                        foreach (JournalLocationObject jlo in di.Location.Locations)
                        {
                            if (arrJLO.Contains(jlo.AnatomyId))
                            {
                                arrReturn.Add(jlo.AnatomyId);
                                arrJLO.Remove(jlo.AnatomyId);
                            }
                        }
                    }
                }

                // This loop runs for every diagnosis, whatever its code or status, because it sits
                // outside the tests above.
                foreach (InterventionItem ii in di.Interventions)
                {
                    // The list text is searched for the code followed by a comma, ignoring case,
                    // so a code in other letter case matches too. Every listed entry, the last
                    // included, ends in a comma, and the line break inside the literal does not
                    // affect matching.
                    if(ii.Status.SKScode == "TMTABB10" &&
                        "TMTTMPI5n, TMTTMPI5o, TMTTMPI5p, TMTTMPI5q, TMTTMPI5r, \r\n                              TMTTMPI5s,".IndexOf(ii.SKSCode + ",", StringComparison.CurrentCultureIgnoreCase) != -1)
                    {
                        foreach (JournalLocationObject jlo in ii.Location.Locations)
                        {
                            // The intervention's location is reduced to its whole tooth, so the
                            // match is on the tooth and not on the surface the intervention names.
                            int iLastWholeTooth = LastWholeTooth(jlo);
                            if (arrJLO.Contains(iLastWholeTooth))
                            {
                                // The recorded id follows FillInSubFaces: a front tooth has no +1
                                // entry, so its first surface is +2, while other teeth use +1. For
                                // example, a non-front whole-tooth id 40 is recorded as 41, and
                                // ids 40 to 45 are removed.
                                if (JournalHelper.IsAnatomyIdFrontTooth(iLastWholeTooth))
                                    arrReturn.Add(iLastWholeTooth + 2);
                                else
                                    arrReturn.Add(iLastWholeTooth + 1);

                                // Removing the whole-tooth id and all five following ids stops
                                // every later finder from claiming any surface of this tooth.
                                // Remove does nothing for an id that is already gone, such as +1
                                // on a front tooth.
                                arrJLO.Remove(iLastWholeTooth);
                                arrJLO.Remove(iLastWholeTooth + 1);
                                arrJLO.Remove(iLastWholeTooth + 2);
                                arrJLO.Remove(iLastWholeTooth + 3);
                                arrJLO.Remove(iLastWholeTooth + 4);
                                arrJLO.Remove(iLastWholeTooth + 5);
                            }
                        }
                    }
                }
            }
            return arrReturn;
        }

        #endregion

        #region Hent Plast med kroneituation

        /// <summary>
        /// Claims ids for code 4: diagnoses with status TMTABA05 whose code is in the list, with an
        /// intervention of status TMTABB10 coded BEOA, starting with BEOA0, or TMTTMPI6s. Ids come
        /// from the intervention's locations and are claimed one by one, without reducing them to a
        /// whole tooth.
        /// </summary>
        internal static ArrayList FindSCORCode4Candidates(ArrayList arrJLO, DiagnoseCollection colDI)
        {
            ArrayList arrReturn = new ArrayList();
            foreach (DiagnoseItem di in colDI)
            {
                // A code matches when it appears in the list text followed by a comma, ignoring
                // case, so entries written in lower-case letters, such as DK025k, also match
                // DK025K.
                if (di.Status.SKScode == "TMTABA05" &&
                    "DK025, TMTTMP0f, DT148T, DK020, DK021, DK022, DK025, DK025A, DK025B, \r\n                          DK025D, DK025E, DK025F, DK025G, DK025H, DK025I, DK025J, DK025k, DK025l, \r\n                          DK025m, DK025n, DK025o, DK028, DK029, ZDW30A,"
                                .IndexOf(di.SKSCode + ",", StringComparison.CurrentCultureIgnoreCase) != -1)
                {
                    foreach (InterventionItem ii in di.Interventions)
                    {
                        if (ii.Status.SKScode == "TMTABB10")
                        {
                            // StartsWith covers every code with the BEOA0 prefix, such as BEOA01;
                            // the other two tests are exact.
                            if (ii.SKSCode.StartsWith("BEOA0") || ii.SKSCode == "BEOA" || ii.SKSCode == "TMTTMPI6s")
                            {
                                foreach (JournalLocationObject jlo in ii.Location.Locations)
                                {
                                    if (arrJLO.Contains(jlo.AnatomyId))
                                    {
                                        arrReturn.Add(jlo.AnatomyId);
                                        arrJLO.Remove(jlo.AnatomyId);
                                    }
                                }
                            }
                        }
                    }
                }
            }
            return arrReturn;
        }

        #endregion

        #region Hent Fyldt med amalgam

        /// <summary>
        /// Claims one surface per tooth for code 5. For every diagnosis, each intervention with
        /// status TMTABB10 and a listed code is mapped to its whole tooth. If that tooth id is
        /// still available, the result gets the whole-tooth id plus the offset
        /// ScoreLogicHelper.GetSurfaceCode returns for it and "5".
        /// </summary>
        internal static ArrayList FindSCORCode5Candidates(ArrayList arrJLO, DiagnoseCollection colDI)
        {
            ArrayList arrReturn = new ArrayList();
            foreach (DiagnoseItem di in colDI)
            {
                foreach (InterventionItem ii in di.Interventions)
                {
                    if (ii.Status.SKScode == "TMTABB10" &&
                        "BEOB1, BEOB1A, BEOB1B, BEOB0, BEOB, TMTTMPI0z, TMTTMPI0o, TMTTMPI0y, TMTTMPI1p, \r\n                          TMTTMPI1c, TMTTMPI1q,"
                                .IndexOf(ii.SKSCode + ",", StringComparison.CurrentCultureIgnoreCase) != -1)
                    {
                        foreach (JournalLocationObject jlo in ii.Location.Locations)
                        {
                            int iLastWholeTooth = LastWholeTooth(jlo);
                            // The test is on the whole-tooth id but the removal is on the computed
                            // surface id. The whole-tooth id and its other surfaces therefore stay
                            // available, and a second matching location on the same tooth passes
                            // this test again.
                            if (arrJLO.Contains(iLastWholeTooth))
                            {
                                int iSurfaceCode = ScoreLogicHelper.GetSurfaceCode(iLastWholeTooth, "5");
                                arrReturn.Add(iLastWholeTooth + iSurfaceCode);
                                arrJLO.Remove(iLastWholeTooth + iSurfaceCode);
                            }
                        }
                    }
                }
            }
            return arrReturn;
        }

        #endregion

        #region Hent ekstraheret pga. caries

        /// <summary>
        /// Claims whole teeth extracted under a caries-related diagnosis: diagnoses whose code
        /// starts with DK02, is ZDW30A or is TMTTMPS14, with an intervention of status TMTABB10
        /// coded KEBA00A, KEBA10A, KEBA00D or KEBA00F. Each intervention location is recorded and
        /// blocked exactly as in the intervention branch of code 3.
        /// </summary>
        internal static ArrayList FindSCORCode6Candidates(ArrayList arrJLO, DiagnoseCollection colDI)
        {
            ArrayList arrReturn = new ArrayList();
            foreach (DiagnoseItem di in colDI)
            {
                // No status test is made on the diagnosis here, unlike code 7, which requires
                // TMTABA05.
                if (di.SKSCode.StartsWith("DK02") || di.SKSCode == "ZDW30A" || di.SKSCode == DIAG_CARIES_EXTRACT)
                {
                    foreach (InterventionItem ii in di.Interventions)
                    {
                        if (ii.Status.SKScode == "TMTABB10")
                        {
                            if (ii.SKSCode == "KEBA00A" || ii.SKSCode == "KEBA10A" || ii.SKSCode == "KEBA00D" || ii.SKSCode == "KEBA00F")
                            {
                                foreach (JournalLocationObject jlo in ii.Location.Locations)
                                {
                                    int iLastWholeTooth = LastWholeTooth(jlo);
                                    if (arrJLO.Contains(iLastWholeTooth))
                                    {
                                        if (JournalHelper.IsAnatomyIdFrontTooth(iLastWholeTooth))
                                            arrReturn.Add(iLastWholeTooth + 2);
                                        else
                                            arrReturn.Add(iLastWholeTooth + 1);

                                        arrJLO.Remove(iLastWholeTooth);
                                        arrJLO.Remove(iLastWholeTooth + 1);
                                        arrJLO.Remove(iLastWholeTooth + 2);
                                        arrJLO.Remove(iLastWholeTooth + 3);
                                        arrJLO.Remove(iLastWholeTooth + 4);
                                        arrJLO.Remove(iLastWholeTooth + 5);
                                    }
                                }
                            }
                        }
                    }
                }
            }
            return arrReturn;
        }

        #endregion

        #region Hent ekstraheret af anden årsag

        /// <summary>
        /// Claims whole teeth for code 7: diagnoses with status TMTABA05 that have an intervention
        /// of status TMTABB10 with one of six KEBA codes. The tooth comes from the diagnosis's
        /// locations, not the intervention's. A second matching intervention walks the same
        /// locations again, but the whole-tooth id was removed the first time, so no tooth is
        /// recorded twice.
        /// </summary>
        internal static ArrayList FindSCORCode7Candidates(ArrayList arrJLO, DiagnoseCollection colDI)
        {
            ArrayList arrReturn = new ArrayList();
            foreach (DiagnoseItem di in colDI)
            {
                if (di.Status.SKScode == "TMTABA05")
                {
                    foreach (InterventionItem ii in di.Interventions)
                    {
                        if (ii.Status.SKScode == "TMTABB10")
                        {
                            if (ii.SKSCode == "KEBA00B" || ii.SKSCode == "KEBA00C" || ii.SKSCode == "KEBA00E" || ii.SKSCode == "KEBA00G" ||
                                ii.SKSCode == "KEBA10B" || ii.SKSCode == "KEBA10C")
                            {
                                foreach (JournalLocationObject jlo in di.Location.Locations)
                                {
                                    int iLastWholeTooth = LastWholeTooth(jlo);
                                    if (arrJLO.Contains(iLastWholeTooth))
                                    {
                                        if (JournalHelper.IsAnatomyIdFrontTooth(iLastWholeTooth))
                                            arrReturn.Add(iLastWholeTooth + 2);
                                        else
                                            arrReturn.Add(iLastWholeTooth + 1);

                                        arrJLO.Remove(iLastWholeTooth);
                                        arrJLO.Remove(iLastWholeTooth + 1);
                                        arrJLO.Remove(iLastWholeTooth + 2);
                                        arrJLO.Remove(iLastWholeTooth + 3);
                                        arrJLO.Remove(iLastWholeTooth + 4);
                                        arrJLO.Remove(iLastWholeTooth + 5);
                                    }
                                }
                            }
                        }
                    }
                }
            }
            return arrReturn;
        }

        #endregion

        #region Hent Tandtyk

        /// <summary>
        /// Claims ids one by one for code 8: diagnoses with status TMTABA05 that have an
        /// intervention of status TMTABB10 whose code is in the comma-terminated list, matched
        /// ignoring case. Ids come from the intervention's locations.
        /// </summary>
        internal static ArrayList FindSCORCode8Candidates(ArrayList arrJLO, DiagnoseCollection colDI)
        {
            ArrayList arrReturn = new ArrayList();
            foreach (DiagnoseItem di in colDI)
            {
                if (di.Status.SKScode == "TMTABA05")
                {
                    foreach (InterventionItem ii in di.Interventions)
                    {
                        if (ii.Status.SKScode == "TMTABB10" &&
                            "BEOC0, BEOC1, BEOC3, TMTTMPl1g, TMTTMPI9g,"
                                    .IndexOf(ii.SKSCode + ",", StringComparison.CurrentCultureIgnoreCase) != -1)
                        {
                            foreach (JournalLocationObject jlo in ii.Location.Locations)
                            {
                                if (arrJLO.Contains(jlo.AnatomyId))
                                {
                                    arrReturn.Add(jlo.AnatomyId);
                                    arrJLO.Remove(jlo.AnatomyId);
                                }
                            }
                        }
                    }
                }
            }
            return arrReturn;
        }

        #endregion

        #region Hent Initial Caries

        /// <summary>
        /// Same claiming pattern as code 0, for active diagnoses coded DK025A.
        /// </summary>
        internal static ArrayList FindSCORCode9Candidates(ArrayList arrJLO, DiagnoseCollection colDI)
        {
            ArrayList arrReturn = new ArrayList();
            foreach (DiagnoseItem di in colDI)
            {
                if (di.Status.SKScode == "TMTABA01" && di.SKSCode == "DK025A")
                {
                    foreach (JournalLocationObject jlo in di.Location.Locations)
                    {
                        if (arrJLO.Contains(jlo.AnatomyId))
                        {
                            arrReturn.Add(jlo.AnatomyId);
                            arrJLO.Remove(jlo.AnatomyId);
                        }
                    }
                }
            }
            return arrReturn;
        }

        #endregion

        #region Hent Gingivitis
        /// <summary>
        /// Same claiming pattern, for active diagnoses whose code starts with DK050. The caller
        /// applies it to a fixed list of teeth rather than to the surface list.
        /// </summary>
        internal static ArrayList FindGingivitisCandidates(ArrayList arrJLO, DiagnoseCollection colDI)
        {
            ArrayList arrReturn = new ArrayList();
            foreach (DiagnoseItem di in colDI)
            {
                if (di.SKSCode.StartsWith("DK050") && di.Status.SKScode == "TMTABA01")
                {
                    foreach (JournalLocationObject jlo in di.Location.Locations)
                    {
                        if (arrJLO.Contains(jlo.AnatomyId))
                        {
                            arrReturn.Add(jlo.AnatomyId);
                            arrJLO.Remove(jlo.AnatomyId);
                        }
                    }
                }
            }
            return arrReturn;
        }

        #endregion

        #region Hent Marginalis
        /// <summary>
        /// Same claiming pattern as gingivitis, for active diagnoses whose code starts with DK052B.
        /// </summary>
        internal static ArrayList FindMarginalisCandidates(ArrayList arrJLO, DiagnoseCollection colDI)
        {
            ArrayList arrReturn = new ArrayList();
            foreach (DiagnoseItem di in colDI)
            {
                if (di.SKSCode.StartsWith("DK052B") && di.Status.SKScode == "TMTABA01")
                {
                    foreach (JournalLocationObject jlo in di.Location.Locations)
                    {
                        if (arrJLO.Contains(jlo.AnatomyId))
                        {
                            arrReturn.Add(jlo.AnatomyId);
                            arrJLO.Remove(jlo.AnatomyId);
                        }
                    }
                }
            }
            return arrReturn;
        }

        #endregion


        #region Last Whole Tooth from jlo

        /// <summary>
        /// Maps a location to the anatomy id of its whole tooth. The tooth name in Focus is tried
        /// first. If that gives -1 and FocusSksCode has more than 8 characters, the journal data
        /// manager's locations are scanned by ascending id. The first location whose FocusSksCode
        /// is a strict prefix of this one and whose LateralitySksCode is empty wins. If both
        /// lookups fail, the result is -1.
        /// </summary>
        internal static int LastWholeTooth(JournalLocationObject jlo)
        {
            int calculcatedAnatomyId = JournalHelper.CalcAnatomiIdFromToothName(jlo.Focus);
            if (calculcatedAnatomyId != -1) { return calculcatedAnatomyId; }

            if (jlo.FocusSksCode.Length > 8)
            {
                // Locations are looked up by the decimal string of the id; the loop stops below
                // 313, the id FindToothPresentLocations also skips.
                for (int i = 1; i < 313; i++)
                {
                    JournalLocationObject jloTmp = DataManagerFactory.JournalEntryDataManager.Locations[i.ToString()] as JournalLocationObject;
                    // The null test skips entries that are null or not JournalLocationObject
                    // instances. The inequality test keeps a location from matching itself.
                    if (jloTmp != null && jlo.FocusSksCode.StartsWith(jloTmp.FocusSksCode) 
                        && jloTmp.FocusSksCode != jlo.FocusSksCode
                        && jloTmp.LateralitySksCode == "")
                    {
                        return jloTmp.AnatomyId;
                    }
                }
            }

            return -1;
        }


        #endregion


        #region Find Tooth Locations

        /// <summary>
        /// Collects the whole-tooth ids marked present: locations of DK007Q diagnoses in any status
        /// except TMTABA02, with id 313 skipped. Each id is both key and value, so repeats
        /// collapse. A permanent tooth replaces its milk-tooth equivalent, and a milk tooth is
        /// added only while its permanent equivalent is absent, so the permanent tooth wins in
        /// either order.
        /// </summary>
        internal static Hashtable FindToothPresentLocations(DiagnoseCollection colDI)
        {
            Hashtable arrReturn = new Hashtable();
            foreach (DiagnoseItem di in colDI)
            {
                if (di.SKSCode == "DK007Q" && di.Status.SKScode != "TMTABA02") // Præsent
                {
                    foreach (JournalLocationObject jlo in di.Location.Locations)
                    {
                        if (jlo.AnatomyId == 313) // hele tand skal ignoreres
                            continue;

                        int iAnatomyId = LastWholeTooth(jlo);

                        if (JournalHelper.PermanentTooth(iAnatomyId))
                        {
                            if (arrReturn.Contains(JournalHelper.MilkToothAnatomyIdEquivalent(iAnatomyId)))
                                arrReturn.Remove(JournalHelper.MilkToothAnatomyIdEquivalent(iAnatomyId));
                            arrReturn[iAnatomyId] = iAnatomyId;
                        }
                        else if (!arrReturn.Contains(JournalHelper.PermanentToothAnatomyIdEquivalent(iAnatomyId)))
                            arrReturn[iAnatomyId] = iAnatomyId;
                    }
                }
            }
            return arrReturn;
        }

        /// <summary>
        /// Returns the present teeth minus those also reported absent. For example, if teeth A and
        /// B are present and a DK007R diagnosis names B, the result is {A}.
        /// </summary>
        internal static int[] FindCandidateLocations(DiagnoseCollection colDI)
        {
            Hashtable htTmp = FindToothPresentLocations(colDI);
            // Remove fallenouts
            Hashtable htFallenouts = FindToothFallenOutLocations(colDI, htTmp);
            // Removing keys from htTmp is allowed here because the loop enumerates the separate
            // htFallenouts table.
            foreach (int i in htFallenouts.Values)
            {
                htTmp.Remove(i);
            }

            // ToArray(typeof(int)) unboxes the values into an int[]; the order follows Hashtable
            // enumeration and is not sorted.
            return (int[])new ArrayList(htTmp.Values).ToArray(typeof(int));
        }


        /// <summary>
        /// Recomputes the present teeth and returns the ones that a DK007R diagnosis also names; a
        /// tooth reported absent but never present is not returned.
        /// </summary>
        internal static int[] FindFallenOutLocations(DiagnoseCollection colDI)
        {
            Hashtable htTooth = FindToothPresentLocations(colDI);
            return (int[])new ArrayList(FindToothFallenOutLocations(colDI, htTooth).Values).ToArray(typeof(int));
        }

        /// <summary>
        /// The raw location id is compared with the present keys without mapping it through
        /// LastWholeTooth, so it has to equal a present whole-tooth id exactly.
        /// </summary>
        private static Hashtable FindToothFallenOutLocations(DiagnoseCollection colDI, IDictionary teethPresent)
        {
            Hashtable arrReturn = new Hashtable();
            foreach (DiagnoseItem di in colDI)
            {
                if (di.SKSCode == "DK007R" && di.Status.SKScode != "TMTABA02") // Fraværende
                {
                    foreach (JournalLocationObject jlo in di.Location.Locations)
                    {
                        if (teethPresent.Contains(jlo.AnatomyId))
                        {
                            arrReturn[jlo.AnatomyId] = jlo.AnatomyId;
                        }
                    }
                }
            }
            return arrReturn;
        }

        #endregion

        #region Fill In SubFaces

        /// <summary>
        /// Expands each whole-tooth id into itself and its surface ids: +1 to +5 for other teeth,
        /// and +2 to +5 for front teeth. Id 0 is skipped. For example, non-front 40 gives 40 to 45,
        /// and front 60 gives 60, 62, 63, 64, 65. The whole-tooth id stays in the list so that
        /// finders 3, 5, 6 and 7 can test it.
        /// </summary>
        internal static ArrayList FillInSubFaces(IEnumerable<int> arrAnatomyIds)
        {
            ArrayList arrReturn = new ArrayList();
            foreach (int iAnatomyId in arrAnatomyIds)
            {
                if (iAnatomyId == 0)
                    continue;

                arrReturn.Add(iAnatomyId);
                if (!JournalHelper.IsAnatomyIdFrontTooth(iAnatomyId))
                    arrReturn.Add(iAnatomyId + 1);
                arrReturn.Add(iAnatomyId + 2);
                arrReturn.Add(iAnatomyId + 3);
                arrReturn.Add(iAnatomyId + 4);
                arrReturn.Add(iAnatomyId + 5);
            }
            return arrReturn;
        }

        #endregion


        #region Fill in SCOR

        /// <summary>
        /// Fills objSCOR from the continuation's diagnoses, excluding imported ones, and returns
        /// the same object. ToothPresent and ToothFallenout are extended with AddRange, so entries
        /// already in a reused object remain.
        /// </summary>
        public static SCORSchemaDataObject FillSCORSchemaDataObjectFromContinuation(SCORSchemaDataObject objSCOR, ContinuationBusinessManager cbm)
        {
            DiagnoseCollection colDI = cbm.DiagnosesWithoutImported;


            // Only present teeth not reported absent are expanded into surface ids for the caries
            // and filling codes.
            int[] iaTooth = FindCandidateLocations(colDI);
            objSCOR.ToothPresent.AddRange(iaTooth);

            objSCOR.ToothFallenout.AddRange(FindFallenOutLocations(colDI));

            ArrayList arrToothWithAllSurfaces = FillInSubFaces(iaTooth);

            // Twelve teeth are looked up by tooth name; gingivitis and marginalis are scored on
            // these alone, whether or not they are present.
            int[] iaNoSurfaceTeeth = new int[]
                {
                    JournalHelper.CalcAnatomiIdFromToothName("6+"),
                    JournalHelper.CalcAnatomiIdFromToothName("2+"),
                    JournalHelper.CalcAnatomiIdFromToothName("1+"),
                    JournalHelper.CalcAnatomiIdFromToothName("+1"),
                    JournalHelper.CalcAnatomiIdFromToothName("+2"),
                    JournalHelper.CalcAnatomiIdFromToothName("+6"),
                    JournalHelper.CalcAnatomiIdFromToothName("6-"),
                    JournalHelper.CalcAnatomiIdFromToothName("2-"),
                    JournalHelper.CalcAnatomiIdFromToothName("1-"),
                    JournalHelper.CalcAnatomiIdFromToothName("-1"),
                    JournalHelper.CalcAnatomiIdFromToothName("-2"),
                    JournalHelper.CalcAnatomiIdFromToothName("-6")
                };
            // Two copies are needed because each finder removes what it claims; with one shared
            // list, gingivitis would hide its teeth from marginalis.
            ArrayList arrNoSurfaceTeeth = new ArrayList(iaNoSurfaceTeeth);
            ArrayList arrNoSurfaceTeethForGingivitis2 = new ArrayList(iaNoSurfaceTeeth);

            // Order decides precedence, since all these calls share arrToothWithAllSurfaces.
            // Extractions 6 and 7 run first and remove whole teeth, then 1, 2 and D, then 5, 4 and
            // 3, then 0, 8 and 9. For example, a surface with both DK025 and DK025I active is
            // scored 1, not 0.
            objSCOR.ScorCode6 = FindSCORCode6Candidates(arrToothWithAllSurfaces, colDI);
            objSCOR.ScorCode7 = FindSCORCode7Candidates(arrToothWithAllSurfaces, colDI);
            objSCOR.ScorCode1 = FindSCORCode1Candidates(arrToothWithAllSurfaces, colDI);
            objSCOR.ScorCode2 = FindSCORCode2Candidates(arrToothWithAllSurfaces, colDI);
            objSCOR.ScorCodeD = FindSCORCodeDCandidates(arrToothWithAllSurfaces, colDI);
            objSCOR.ScorCode5 = FindSCORCode5Candidates(arrToothWithAllSurfaces, colDI);
            objSCOR.ScorCode4 = FindSCORCode4Candidates(arrToothWithAllSurfaces, colDI);
            objSCOR.ScorCode3 = FindSCORCode3Candidates(arrToothWithAllSurfaces, colDI);
            objSCOR.ScorCode0 = FindSCORCode0Candidates(arrToothWithAllSurfaces, colDI);
            objSCOR.ScorCode8 = FindSCORCode8Candidates(arrToothWithAllSurfaces, colDI);
            objSCOR.ScorCode9 = FindSCORCode9Candidates(arrToothWithAllSurfaces, colDI);

            // For each tooth scored 6, entries of codes 2, 3, 4 and 5 on the same whole tooth are
            // taken out.
            foreach (int i in objSCOR.ScorCode6)
            {
                // JournalHelper.LastWholeTooth takes an id, unlike this class's LastWholeTooth,
                // which takes a location.
                int iLastWholeTooth = JournalHelper.LastWholeTooth(i);
                foreach (int item in objSCOR.ScorCode2)
                {
                    if (JournalHelper.LastWholeTooth(item) == iLastWholeTooth)
                        objSCOR.ScorCode2.Remove(item);
                }

                foreach (int item in objSCOR.ScorCode3)
                {
                    if (JournalHelper.LastWholeTooth(item) == iLastWholeTooth)
                        objSCOR.ScorCode3.Remove(item);
                }

                foreach (int item in objSCOR.ScorCode4)
                {
                    if (JournalHelper.LastWholeTooth(item) == iLastWholeTooth)
                        objSCOR.ScorCode4.Remove(item);
                }

                foreach (int item in objSCOR.ScorCode5)
                {
                    if (JournalHelper.LastWholeTooth(item) == iLastWholeTooth)
                        objSCOR.ScorCode5.Remove(item);
                }
            }

            // Runs after the caries codes, on the separate fixed-teeth lists, so the surface
            // claims above do not affect it.
            objSCOR.Gingivitis = FindGingivitisCandidates(arrNoSurfaceTeeth, colDI);
            objSCOR.Marginalis = FindMarginalisCandidates(arrNoSurfaceTeethForGingivitis2, colDI);

            // Flags are only ever set to true, from active diagnoses matched by exact code;
            // nothing here resets a flag, so a true value already in objSCOR stays true.
            foreach (DiagnoseItem di in colDI)
            {
                if (di.Status.SKScode != "TMTABA01")
                    continue;

                switch (di.SKSCode)
                {
                    case "TMTTMPS07": // Eruptionsanomali
                        objSCOR.EruptionAnomaly = true;
                        break;
                    case "DK073C": // Rotation
                        objSCOR.Rotation = true;
                        break;
                    case "TMTTMPS08": // Vipning
                        objSCOR.Kipning = true;
                        break;
                    case "DK072E": // Inverteret
                        objSCOR.Inverted = true;
                        break;
                    case "TMTTMPS01": // Ekstrem overbid maxilaris
                        objSCOR.ExtremeMaxibularOverbite = true;
                        break;
                    case "DK072L":
                        objSCOR.MandibularOverbite = true;
                        break;
                    case "TMTTMPS02": // Dyb overbid
                        objSCOR.DeepBite = true;
                        break;
                    // Either of these two codes sets OpenBite.
                    case "DK072A":
                    case "DK072D":
                        objSCOR.OpenBite = true;
                        break;
                    case "DK072I":
                        objSCOR.DistalOcclusion = true;
                        break;
                    case "DK072H":
                        objSCOR.MessialOcclusion = true;
                        break;
                    case "DK072F": // Krydsbid
                        objSCOR.CrossBite = true;
                        break;
                    case "DK072O": // Sakseagtigt bid
                        objSCOR.ScissorBite = true;
                        break;
                    case "DK072G": // Mellemlinieforskydning
                        objSCOR.MiddleLineDisplacement = true;
                        break;
                    case "TMTTMPS09":
                        objSCOR.ForcefullyDisplayment = true;
                        break;
                    case "TMTTMPS03": // Ekstrem trangstandsproblematik maxilaris
                        objSCOR.ExtremeSpaceProblemsUpperjaw = true;
                        break;
                    case "TMTTMPS04": // Ekstrem trangstandsproblematik mandibularis
                        objSCOR.ExtremeSpaceProblemsLowerjaw = true;
                        break;
                    case "TMTTMPS10": // Ekstrem udvidet mellemrumsproblematik maxilaris
                        objSCOR.ExtremeSpaceSurplusUpperjaw = true;
                        break;
                    case "TMTTMPS11": // Ekstrem udvidet mellemrumsproblematik mandibularis
                        objSCOR.ExtremeSpaceSurplusLowerjaw = true;
                        break;
                    case "TMTTMPS12": // Mundvaner
                        objSCOR.OralHabbits = true;
                        break;
                    case "TMTTMPS13":
                        objSCOR.DiastemaMediale = true;
                        break;
                    case "TMTTMPS05": // Hypodonti
                        objSCOR.Hypodontia = true;
                        break;
                    case "TMTTMPS06":
                        objSCOR.Oligodontia = true;
                        break;
                }
            }

            return objSCOR;
        }

        #endregion

        #region TransferSCORSchemaToContinuation

        /// <summary>
        /// Writes the schema back in three committed steps: tooth presence through
        /// UpdateToothStatusInContinuation, then codes 0, 1, 2 and D, then codes 6 and 7. Other
        /// schema fields are not written here.
        /// </summary>
        public static void TransferSCORSchemaToContinuation(SCORSchemaDataObject schema, ContinuationBusinessManager cbm, bool transferScorCode0AsOneLine, DiagnoseItem parentDiagnose)
        {
            // This call runs its own Edit and Commit before the edit below opens, so
            // tooth-presence changes are already committed if a later step fails.
            UpdateToothStatusInContinuation(schema, cbm, parentDiagnose);

            cbm.Edit();
            try
            {
                // transferScorCode0AsOneLine chooses between one DK025I diagnosis covering all new
                // ids and one diagnosis per id.
                if (transferScorCode0AsOneLine)
                {
                    TransferScorCode0AsOneLine(schema.ScorCode0, cbm, parentDiagnose);
                }
                else
                {
                    TransferScorCode0(schema.ScorCode0, cbm, parentDiagnose);
                }
                TransferScorCode1(schema.ScorCode1, cbm, parentDiagnose);
                TransferScorCode2(schema.ScorCode2, cbm, parentDiagnose);
                TransferScorCodeD(schema.ScorCodeD, cbm, parentDiagnose);

                // Codes 6 and 7 are written in a second edit after this commit. Their
                // CloseOpenDiagnosesOnTooth calls set TMTABA05 on active diagnoses found in
                // cbm.Diagnoses on each extracted tooth.
                cbm.Commit();

                cbm.Edit();


                List<DiagnoseItem> newScor3Diagnoses = new List<DiagnoseItem>();

                TransferScorCode6(schema.ScorCode6, cbm, parentDiagnose);
                TransferScorCode7(schema.ScorCode7, cbm, parentDiagnose);

                cbm.Commit();
            }
            catch (Exception e)
            {
                // Cancel is called on the edit open at the time of failure; steps before it have
                // already passed Commit.
                cbm.Cancel();
                // The original exception is kept as InnerException, and its message is appended to
                // the new one.
                throw new InvalidOperationException("Kunne ikke overføre SCOR til kontinuation pga " + e.Message, e);
            }
        }

        /// <summary>
        /// Brings DK007Q and DK007R diagnoses in line with the schema's present-teeth list,
        /// comparing whole-tooth ids. newLocations holds teeth active as present but missing from
        /// the schema; lostLocations holds schema teeth not yet present. Example: present {A, B},
        /// schema {B, C}: C gets a new active DK007Q. A gets an active DK007R only if it is not a
        /// permanent tooth and has no active DK007R.
        /// </summary>
        static void UpdateToothStatus(ArrayList toothStatus, ContinuationBusinessManager cbm, DiagnoseItem parentDiagnose)
        {
            // A null or empty list returns at once, so an empty schema never marks teeth absent.
            if (toothStatus == null || toothStatus.Count == 0)
                return;

            // Overføres kun hvis tånd Findes i nye lokationer og enten Præsent eller Fraværende
            int[] existingPresentAnatomyIds = Uniq(ToWholeTooth(FindExistingActiveDiagnoses("DK007Q", cbm.DiagnosesWithoutImported)));

            // ToArray copies the list, and ToWholeTooth overwrites its argument in place, so the
            // schema's own list is left unchanged.
            int[] newAnatomyIds = Uniq(ToWholeTooth((int[])toothStatus.ToArray(typeof(int))));

            // NewExecptExisting returns its first argument minus its second, so this order gives
            // teeth that were present but are not in the schema.
            int[] newLocations = NewExecptExisting(existingPresentAnatomyIds, newAnatomyIds);
            int[] lostLocations = NewExecptExisting(newAnatomyIds, existingPresentAnatomyIds);

            if (lostLocations.Length == 0 && newLocations.Length == 0)
                return;

            if (lostLocations.Length != 0)
            {
                foreach (int anatoId in lostLocations)
                {
                    LocationReference lr = new LocationReference(anatoId);
                    DiagnoseItem di = cbm.createDiagnoseItem("DK007Q", lr, parentDiagnose);
                    di.Status.SKScode = "TMTABA01";
                }
            }

            if (newLocations.Length != 0)
            {
                foreach (int anatoId in newLocations)
                {
                    // Permanent teeth are never marked absent here, and an active DK007R at
                    // exactly this id prevents a second one.
                    if (!JournalHelper.PermanentTooth(anatoId) && !HasExistingActiveDiagnosesAtLocation("DK007R", anatoId, cbm.Diagnoses))
                    {
                        // Runs before the DK007R is created, so the active diagnoses it closes on
                        // this tooth are those that existed before it.
                        CloseOpenDiagnosesOnTooth(anatoId, cbm);
                        LocationReference lr = new LocationReference(anatoId);
                        DiagnoseItem di = cbm.createDiagnoseItem("DK007R", lr, parentDiagnose);
                        di.Status.SKScode = "TMTABA01";
                    }
                }
            }
        }

        /// <summary>
        /// Sets every diagnosis with status TMTABA01 and at least one location on the same whole
        /// tooth to TMTABA05. The break stops scanning a diagnosis once one of its locations
        /// matches. Diagnoses with a null Status are skipped.
        /// </summary>
        private static void CloseOpenDiagnosesOnTooth(int anatomyId, ContinuationBusinessManager cbm)
        {
            int jnr = JournalHelper.LastWholeTooth(anatomyId);
            foreach (DiagnoseItem di in cbm.Diagnoses)
            {
                if (di.Status != null && di.Status.SKScode == "TMTABA01")
                {
                    foreach (JournalLocationObject jlo in di.Location.Locations)
                    {
                        if (JournalHelper.LastWholeTooth(jlo.AnatomyId) == jnr)
                        {
                            di.Status.SKScode = "TMTABA05";
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// True when a diagnosis with the given code and status TMTABA01 has a location whose id
        /// equals anatomyId exactly; surface ids of the same tooth do not count.
        /// </summary>
        private static bool HasExistingActiveDiagnosesAtLocation(string sksCode, int anatomyId, DiagnoseCollection dc)
        {
            foreach (DiagnoseItem di in dc)
            {
                if (di.SKSCode == sksCode && di.Status.SKScode == "TMTABA01" )
                {
                    foreach (JournalLocationObject jlo in di.Location.Locations)
                    {
                        if (jlo.AnatomyId == anatomyId)
                            return true;
                    }
                }
            }
            return false;
        }

        /// <summary>
        /// Records an extraction for each whole tooth scored 7 that has no TMTABB10 intervention
        /// coded KEBA00B, KEBA00C, KEBA10B or KEBA10C yet. Each new tooth gets a TMTTMPS15
        /// diagnosis with status TMTABA05, and a KEBA00 intervention with status TMTABB10 on the
        /// same location. Active diagnoses on that tooth are then closed.
        /// </summary>
        private static void TransferScorCode7(ArrayList scorCode7, ContinuationBusinessManager cbm, DiagnoseItem parentDiagnose)
        {
            List<DiagnoseItem> newExtractDiags = new List<DiagnoseItem>();
            if (scorCode7 == null || scorCode7.Count == 0)
                return;

            // Each lookup is mapped to whole teeth and merged with Join, and Uniq drops repeats,
            // so a tooth with several extraction records counts once.
            int[] existingLocations = Uniq(ToWholeTooth(FindExistingClosedInterventions("KEBA00B", cbm.Interventions)));
            existingLocations = Uniq(Join(existingLocations, ToWholeTooth(FindExistingClosedInterventions("KEBA00C", cbm.Interventions))));
            existingLocations = Uniq(Join(existingLocations, ToWholeTooth(FindExistingClosedInterventions("KEBA10B", cbm.Interventions))));
            existingLocations = Uniq(Join(existingLocations, ToWholeTooth(FindExistingClosedInterventions("KEBA10C", cbm.Interventions))));

            // The scored ids are reduced to whole teeth first, so the new records sit on the whole
            // tooth even though the schema stores a surface id.
            int[] newLocations = NewExecptExisting(Uniq(ToWholeTooth((int[])scorCode7.ToArray(typeof(int)))), existingLocations);

            if (newLocations.Length == 0)
                return;

            foreach (int anatoId in newLocations)
            {
                LocationReference lr = new LocationReference(anatoId);

                DiagnoseItem di = cbm.createDiagnoseItem(DIAG_OTHER_EXTRACT, lr, parentDiagnose);
                di.Status.SKScode = "TMTABA05";

                InterventionItem ii = cbm.createInterventionItem();
                ii.SKSCode = INTER_EXTRACT;
                ii.Location = lr;
                // The intervention is attached by adding it to di.Interventions, and it uses the
                // same LocationReference instance lr as the diagnosis.
                di.Interventions.Add(ii);
                ii.Status.SKScode = "TMTABB10";

                // Runs after the new diagnosis was created with TMTABA05, so that diagnosis is not
                // among the active ones it closes.
                CloseOpenDiagnosesOnTooth(anatoId, cbm);
            }
        }

        /// <summary>
        /// Same steps as code 7, with KEBA00A and KEBA10A as the existing extractions and TMTTMPS14
        /// as the diagnosis code.
        /// </summary>
        private static void TransferScorCode6(ArrayList scorCode6, ContinuationBusinessManager cbm, DiagnoseItem parentDiagnose)
        {
            if (scorCode6 == null || scorCode6.Count == 0)
                return;

            int[] existingLocations = Uniq(ToWholeTooth(FindExistingClosedInterventions("KEBA00A", cbm.Interventions)));
            existingLocations = Uniq(Join(existingLocations, ToWholeTooth(FindExistingClosedInterventions("KEBA10A", cbm.Interventions))));

            int[] newLocations = NewExecptExisting(Uniq(ToWholeTooth((int[])scorCode6.ToArray(typeof(int)))), existingLocations);

            if (newLocations.Length == 0)
                return;

            foreach (int anatoId in newLocations)
            {
                LocationReference lr = new LocationReference(anatoId);

                DiagnoseItem di = cbm.createDiagnoseItem(DIAG_CARIES_EXTRACT, lr, parentDiagnose);
                di.Status.SKScode = "TMTABA05";

                InterventionItem ii = cbm.createInterventionItem();
                ii.SKSCode = INTER_EXTRACT;
                ii.Location = lr;
                di.Interventions.Add(ii);
                ii.Status.SKScode = "TMTABB10";

                CloseOpenDiagnosesOnTooth(anatoId, cbm);
            }
        }

        /// <summary>
        /// Concatenates two arrays without removing repeats. When one side is null or empty, the
        /// other array itself is returned rather than a copy, so null comes back when the second is
        /// null and the first is null or empty.
        /// </summary>
        private static int[] Join(int[] existingLocations, int[] newLocations)
        {
            if (existingLocations == null || existingLocations.Length == 0)
                return newLocations;

            if (newLocations == null || newLocations.Length == 0)
                return existingLocations;

            int[] arrReturn = new int[existingLocations.Length + newLocations.Length];
            Array.ConstrainedCopy(existingLocations, 0, arrReturn, 0, existingLocations.Length);
            Array.ConstrainedCopy(newLocations, 0, arrReturn, existingLocations.Length, newLocations.Length);
            return arrReturn;
        }

        /// <summary>
        /// Creates active DK025H diagnoses for ids scored 2 that no active DK025H already covers.
        /// Existing ids are compared exactly, not by whole tooth. The new ids are grouped per whole
        /// tooth, so each tooth gets one diagnosis over all its new surfaces.
        /// </summary>
        private static void TransferScorCode2(ArrayList scorCode2, ContinuationBusinessManager cbm, DiagnoseItem parentDiagnose)
        {
            if (scorCode2 == null || scorCode2.Count == 0)
                return;

            int[] existingLocations = FindExistingActiveDiagnoses(DIAG_CARIES_SECUNDA, cbm.Diagnoses);

            int[] newLocations = NewExecptExisting((int[])scorCode2.ToArray(typeof(int)), existingLocations);

            if (newLocations.Length == 0)
                return;


            // Opdel i folder
            Dictionary<int, List<int>> teethLocations = new Dictionary<int, List<int>>();

            // Example: if ids 41 and 43 map to tooth 40 and id 61 maps to tooth 60, two diagnoses
            // are created, one on {41, 43} and one on {61}.
            foreach (int i in newLocations)
            {
                List<int> arr;
                if (teethLocations.ContainsKey(JournalHelper.LastWholeTooth(i)))
                    arr = teethLocations[JournalHelper.LastWholeTooth(i)];
                else
                {
                    arr = new List<int>();
                    teethLocations.Add(JournalHelper.LastWholeTooth(i), arr);
                }
                arr.Add(i);
            }

            foreach (List<int> l in teethLocations.Values)
            {
                LocationReference lr = new LocationReference(l.ToArray());
                DiagnoseItem di = cbm.createDiagnoseItem(DIAG_CARIES_SECUNDA, lr, parentDiagnose);
                di.Status.SKScode = "TMTABA01";
            }
        }

        /// <summary>
        /// Same as code 2 for TMTTMP0f: active TMTTMP0f and DT148T locations both count as
        /// existing, and new diagnoses are always created as TMTTMP0f. FindExistingDiagnoses
        /// compares codes exactly, so only TMTTMP0f in this letter case is found.
        /// </summary>
        private static void TransferScorCodeD(ArrayList scorCodeD, ContinuationBusinessManager cbm, DiagnoseItem parentDiagnose)
        {
            if (scorCodeD == null || scorCodeD.Count == 0)
                return;

            int[] existingLocations = FindExistingActiveDiagnoses("TMTTMP0f", cbm.Diagnoses);
            existingLocations = Uniq(Join(existingLocations, FindExistingActiveDiagnoses("DT148T", cbm.Diagnoses)));

            int[] newLocations = NewExecptExisting((int[])scorCodeD.ToArray(typeof(int)), existingLocations);

            if (newLocations.Length == 0)
                return;


            // Opdel i folder
            Dictionary<int, List<int>> teethLocations = new Dictionary<int, List<int>>();
            foreach (int i in newLocations)
            {
                List<int> arr;
                if (teethLocations.ContainsKey(JournalHelper.LastWholeTooth(i)))
                    arr = teethLocations[JournalHelper.LastWholeTooth(i)];
                else
                {
                    arr = new List<int>();
                    teethLocations.Add(JournalHelper.LastWholeTooth(i), arr);
                }
                arr.Add(i);
            }

            foreach (List<int> l in teethLocations.Values)
            {
                LocationReference lr = new LocationReference(l.ToArray());
                DiagnoseItem di = cbm.createDiagnoseItem("TMTTMP0f", lr, parentDiagnose);
                di.Status.SKScode = "TMTABA01";
            }
        }

        /// <summary>
        /// Same as code 2, for active DK025 diagnoses.
        /// </summary>
        private static void TransferScorCode1(ArrayList scorCode1, ContinuationBusinessManager cbm, DiagnoseItem parentDiagnose)
        {
            if (scorCode1 == null || scorCode1.Count == 0)
                return;

            int[] existingLocations = FindExistingActiveDiagnoses(DIAG_CARIES_DENTALIS, cbm.Diagnoses);

            int[] newLocations = NewExecptExisting((int[])scorCode1.ToArray(typeof(int)), existingLocations);

            if (newLocations.Length == 0)
                return;


            // Opdel i folder
            Dictionary<int, List<int>> teethLocations = new Dictionary<int, List<int>>();

            foreach (int i in newLocations)
            {
                List<int> arr;
                if (teethLocations.ContainsKey(JournalHelper.LastWholeTooth(i)))
                    arr = teethLocations[JournalHelper.LastWholeTooth(i)];
                else
                {
                    arr = new List<int>();
                    teethLocations.Add(JournalHelper.LastWholeTooth(i), arr);
                }
                arr.Add(i);
            }

            foreach (List<int> l in teethLocations.Values)
            {
                LocationReference lr = new LocationReference(l.ToArray());
                DiagnoseItem di = cbm.createDiagnoseItem(DIAG_CARIES_DENTALIS, lr, parentDiagnose);
                di.Status.SKScode = "TMTABA01";
            }
        }

        /// <summary>
        /// Creates a single active DK025I diagnosis whose location reference holds every new id,
        /// across teeth.
        /// </summary>
        private static void TransferScorCode0AsOneLine(ArrayList scorCode0, ContinuationBusinessManager cbm, DiagnoseItem parentDiagnose)
        {
            if (scorCode0 == null || scorCode0.Count == 0)
                return;

            int[] existingLocations = FindExistingActiveDiagnoses(DIAG_CARIES_INITIALIS, cbm.Diagnoses);

            int[] newLocations = NewExecptExisting((int[])scorCode0.ToArray(typeof(int)), existingLocations);

            if (newLocations.Length == 0)
                return;


            LocationReference lr = new LocationReference(newLocations);
            DiagnoseItem di = cbm.createDiagnoseItem(DIAG_CARIES_INITIALIS, lr, parentDiagnose);
            di.Status.SKScode = "TMTABA01";

        }

        /// <summary>
        /// Creates one active DK025I diagnosis per new id, without grouping by tooth.
        /// </summary>
        private static void TransferScorCode0(ArrayList scorCode0, ContinuationBusinessManager cbm, DiagnoseItem parentDiagnose)
        {
            if (scorCode0 == null || scorCode0.Count == 0)
                return;

            int[] existingLocations = FindExistingActiveDiagnoses(DIAG_CARIES_INITIALIS, cbm.Diagnoses);

            int[] newLocations = NewExecptExisting((int[])scorCode0.ToArray(typeof(int)), existingLocations);

            if (newLocations.Length == 0)
                return;


            foreach (int anatoId in newLocations)
            {
                LocationReference lr = new LocationReference(anatoId);
                DiagnoseItem di = cbm.createDiagnoseItem(DIAG_CARIES_INITIALIS, lr, parentDiagnose);
                di.Status.SKScode = "TMTABA01";
            }
        }

        /// <summary>
        /// Returns newLocations without any id found in existingLocations. Example: new {5, 7, 5}
        /// with existing {5} gives {7}, because each pass over a 5 removes one remaining 5. A null
        /// existingLocations returns newLocations itself, while a null newLocations makes the List
        /// constructor throw ArgumentNullException.
        /// </summary>
        private static int[] NewExecptExisting(int[] newLocations, int[] existingLocations)
        {
            if (existingLocations == null)
                return newLocations;

            List<int> diags = new List<int>(newLocations);

            // The loop walks newLocations while removing from the copy diags, so removing does not
            // disturb the enumeration.
            foreach (int newAnatomyId in newLocations)
                foreach (int oldAnatomyId in existingLocations)
                {
                    if (newAnatomyId == oldAnatomyId)
                    {
                        diags.Remove(newAnatomyId);
                        break;
                    }
                }
            return diags.ToArray();
        }

        /// <summary>
        /// Returns the raw location ids of every diagnosis with exactly this code and status, in
        /// collection order, repeats included.
        /// </summary>
        private static int[] FindExistingDiagnoses(string sksCode, string sksStatus, DiagnoseCollection diagnoseCollection)
        {
            List<int> lstDiagnoseLocations = new List<int>();
            foreach (DiagnoseItem di in diagnoseCollection)
            {
                if (di.SKSCode == sksCode && di.Status.SKScode == sksStatus)
                {
                    foreach (JournalLocationObject jlo in di.Location.Locations)
                        lstDiagnoseLocations.Add(jlo.AnatomyId);
                }
            }
            return lstDiagnoseLocations.ToArray();
        }

        /// <summary>
        /// TMTABA05 is the status this class sets when it closes diagnoses.
        /// </summary>
        private int[] FindExistingClosedDiagnoses(string sksCode, DiagnoseCollection diagnoseCollection)
        {
            return FindExistingDiagnoses(sksCode, "TMTABA05", diagnoseCollection);
        }

        /// <summary>
        /// TMTABA01 is the status this class sets on the diagnoses it creates as active.
        /// </summary>
        private static int[] FindExistingActiveDiagnoses(string sksCode, DiagnoseCollection diagnoseCollection)
        {
            return FindExistingDiagnoses(sksCode, "TMTABA01", diagnoseCollection);
        }

        /// <summary>
        /// Intervention counterpart of FindExistingDiagnoses, also keeping raw ids, collection
        /// order and repeats.
        /// </summary>
        private static int[] FindExistingInterventions(string sksCode, string sksStatus, InterventionCollection interventionCollection)
        {
            List<int> lstInterventionLocations = new List<int>();
            foreach (InterventionItem ii in interventionCollection)
            {
                if (ii.SKSCode == sksCode && ii.Status.SKScode == sksStatus)
                {
                    foreach (JournalLocationObject jlo in ii.Location.Locations)
                        lstInterventionLocations.Add(jlo.AnatomyId);
                }
            }
            return lstInterventionLocations.ToArray();
        }

        /// <summary>
        /// TMTABB10 is the status set on the extraction interventions that TransferScorCode6 and
        /// TransferScorCode7 create.
        /// </summary>
        private static int[] FindExistingClosedInterventions(string sksCode, InterventionCollection interventionCollection)
        {
            return FindExistingInterventions(sksCode, "TMTABB10", interventionCollection);
        }

        private int[] FindExistingActiveInterventions(string sksCode, InterventionCollection interventionCollection)
        {
            return FindExistingInterventions(sksCode, "TMTABB10", interventionCollection);
        }


        /// <summary>
        /// Keeps the first occurrence of each id in the original order; null stays null.
        /// </summary>
        private static int[] Uniq(int[] anatomyIds)
        {
            if (anatomyIds == null) return null;

            List<int> lstUOJLO = new List<int>();

            foreach (int iAnatomyId in anatomyIds)
            {
                if (!lstUOJLO.Contains(iAnatomyId))
                {
                    lstUOJLO.Add(iAnatomyId);
                }
            }

            return lstUOJLO.ToArray();
        }

        /// <summary>
        /// Replaces each id with its whole-tooth id in place and returns the same array, so callers
        /// must pass an array that may be overwritten.
        /// </summary>
        private static int[] ToWholeTooth(int[] anatomyIds)
        {
            if (anatomyIds == null)
                return null;

            for (int i = 0; i < anatomyIds.Length; i++)
            {
                anatomyIds[i] = JournalHelper.LastWholeTooth(anatomyIds[i]);
            }
            return anatomyIds;
        }

        #endregion

        #region UpdateToothStatusInContinuation

        /// <summary>
        /// Runs UpdateToothStatus inside its own Edit and Commit. On any exception, the edit is
        /// cancelled and the error is rethrown wrapped in InvalidOperationException, with the
        /// original as inner exception.
        /// </summary>
        public static void UpdateToothStatusInContinuation(SCORSchemaDataObject schema, ContinuationBusinessManager cbm, DiagnoseItem parentDiagnose)
        {
            cbm.Edit();
            try
            {
                UpdateToothStatus(schema.ToothPresent, cbm, parentDiagnose);

                cbm.Commit();
            }
            catch (Exception e)
            {
                cbm.Cancel();
                throw new InvalidOperationException("Kunne ikke overføre SCOR til kontinuation pga " + e.Message, e);
            }
        }

    #endregion
    }

}
