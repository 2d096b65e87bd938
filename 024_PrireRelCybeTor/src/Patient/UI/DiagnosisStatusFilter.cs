/*
 * Keeps in a journal view only diagnoses whose status code is "TMTABA01", minus a fixed set of SKS
 * codes and minus the codes in two diagnose symbol lists. The constructor loads those lists once
 * through the journal entry data manager, narrowing the diagnose symbols by the examination prefix
 * and by the clinic journal prefix, and IsIncluded checks each item against them.
 */
using PrireRel.Journal;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Patient.UI
{
public class DiagnosisStatusFilter : BaseJournalItemFilter
    {
        private JournalSymbolObject[] arrExcludedExaminations;
        private JournalSymbolObject[] arrExcludedDepartmentJournals;

        /// <summary>
        /// Both lists come from the diagnose symbol list, each cut down to the symbols under one
        /// SKS code prefix.
        /// </summary>
        public DiagnosisStatusFilter()
        {
            arrExcludedExaminations = DataManagerFactory.JournalEntryDataManager.GetSymbolList(JournalHelper.CONST_SKS_TYPE_DIAGNOSE);
            arrExcludedExaminations = DataManagerFactory.JournalEntryDataManager.GetSymbolSubSection(arrExcludedExaminations, JournalHelper.CONST_EXAMINATION_SKSCODE_PREFIX, false);

            arrExcludedDepartmentJournals = DataManagerFactory.JournalEntryDataManager.GetSymbolList(JournalHelper.CONST_SKS_TYPE_DIAGNOSE);
            arrExcludedDepartmentJournals = DataManagerFactory.JournalEntryDataManager.GetSymbolSubSection(arrExcludedDepartmentJournals, JournalHelper.CONST_CLINIC_JOURNAL_SKSCODE_PREFIX, false);
        }

        /// <summary>
        /// Only items whose runtime type is exactly DiagnoseItem can pass; null and any other type,
        /// subclasses included, return false.
        /// </summary>
        public override bool IsIncluded(JournalBaseItem jbm)
        {
            if (jbm != null && jbm.GetType().Equals(typeof(DiagnoseItem)))
            {
                DiagnoseItem di = (DiagnoseItem)jbm;
                if (!di.Status.SKScode.Equals("TMTABA01"))
                    return false;
                if (di.SKSCode.Equals("TMTAR01"))
                    return false;
                if (di.SKSCode.Equals("TMTAR02"))
                    return false;
                if (di.SKSCode.Equals("TMTAR04"))
                    return false;
                if (di.SKSCode.Equals("TMTAR03"))
                    return false;
                if (di.SKSCode.Equals("TMTAR05"))
                    return false;
                if (di.SKSCode.Equals("TMTTMPD4t"))
                    return false;
                if (di.SKSCode.Equals("TMTAR06"))
                    return false;

                // A code found in either loaded symbol list excludes the item, compared against
                // each symbol's ClassId.
                foreach (JournalSymbolObject Symbol in arrExcludedExaminations)
                    if (di.SKSCode.Equals(Symbol.ClassId))
                        return false;

                foreach (JournalSymbolObject Symbol in arrExcludedDepartmentJournals)
                    if (di.SKSCode.Equals(Symbol.ClassId))
                        return false;
                return true;
            }
            return false;
        }
    }
}
