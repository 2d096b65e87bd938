/*
 * Hands out one ContinuationBusinessManager per patient EntityId, created and initialized on first
 * request and then kept in a static table until ClearCache empties it.
 */
using System.Collections;

using PrireRel.CybeTor.Journal.DL;
using PrireRel.Interfaces;


namespace PrireRel.CybeTor.Journal.BM
{
    public class BusinessManagers
    {
        private static Hashtable htCBM = new Hashtable();

        public static ContinuationBusinessManager continuationBusinessManager(IPatient patient)
        {
            if (!htCBM.ContainsKey(patient.EntityId))
            {
                ContinuationBusinessManager cbm = new ContinuationBusinessManager(patient, null, new ResultItemFactory());
                // Initialize runs before the manager is stored, so if it throws, no entry is kept
                // and the next call for that patient tries again.
                cbm.Initialize();
                htCBM[patient.EntityId] = cbm;
            }

            return (ContinuationBusinessManager)htCBM[patient.EntityId];
        }

        public static void ClearCache()
        {
            // The field points at a fresh table before the old one is emptied, so the next lookup
            // for any patient builds a new manager.
            Hashtable htCBMToDelete = htCBM;
            htCBM = new Hashtable();
            htCBMToDelete.Clear();
        }
    }
}
