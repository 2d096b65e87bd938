/*
 * Decides whether journal items whose parent diagnose has status code TMTABA04 are included, and
 * offers static tests of whether a given item has such a parent. The filter keeps a chosen
 * department journal. With none set, every item passes. Otherwise, items under a TMTABA04 parent
 * are dropped unless that parent is the chosen journal. Setting DepartmentJournal calls the
 * inherited OnUpdate. The static tests look only at the first intervention and the first diagnose
 * in each chain.
 */
using System;
using System.Linq;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.UI.NotesView;
using PrireRel.CybeTor.Journal.UI.SchemaView;

namespace PrireRel.CybeTor.Journal.BM.Filters
{
    /// <summary>
    /// Filter on imported journal items
    /// </summary>
    public class ImportedJournalItemsFilter : BaseJournalItemFilter
    {
        private DiagnoseItem _departmentJournal;

        public ImportedJournalItemsFilter(DiagnoseItem departmentJournal)
        {
            this._departmentJournal = departmentJournal;
        }

        /// <summary>
        /// Is journal item included
        /// </summary>
        public override bool IsIncluded(Model.JournalBaseItem jbm)
        {
            // Only diagnoses have have parent-diagnosis with status
            if (null == _departmentJournal)
            {
                return true;
            }
            // Only diagnoses with a parent are tested; all other items pass.
            DiagnoseItem di = jbm as DiagnoseItem;
            if (di != null && di.ParentDiagnose != null)
            {
                // Example: the chosen journal has GepjId 10. A diagnose under parent 10 passes
                // whatever the parent's status. A diagnose under parent 11 with status TMTABA04 is
                // excluded.
                if (!_departmentJournal.GepjId.Equals(di.ParentDiagnose.GepjId))
                {
                    if (di.ParentDiagnose.Status.SKScode == "TMTABA04")
                    {
                        // Ignore imported items of chosen department
                        return false;
                    }
                }
            }
            return true;
        }

        /// <summary>
        /// Get or set dentalJournal item
        /// </summary>
        public DiagnoseItem DepartmentJournal
        {
            get { return _departmentJournal; }
            set
            {
                _departmentJournal = value;
                OnUpdate();
            }
        }

        public static bool IsImported(IJournalItemFilter filter)
        {
            // Only the first child filter of exactly this type is used, so a subclass instance
            // does not match. A null ChildFilters gives false.
            var subFilter = filter.ChildFilters?.FirstOrDefault(x => x.GetType() == typeof(ImportedJournalItemsFilter));
            if (subFilter != null && subFilter is ImportedJournalItemsFilter iJitf)
            {
                // The chosen journal itself must carry TMTABA04; a null journal or a null status
                // gives false.
                return iJitf.DepartmentJournal?.Status?.SKScode == "TMTABA04";
            }
            return false;
        }

        public static bool IsDiagnoseImported(DiagnoseItem diagnose)
        {
            return diagnose.ParentDiagnose?.Status?.SKScode == "TMTABA04";
        }

        public static bool IsInterventionImported(InterventionItem intervention)
        {
            return intervention.Diagnoses.Count > 0 ? intervention.Diagnoses[0].ParentDiagnose?.Status?.SKScode == "TMTABA04" : false;
        }

        public static bool IsMaterialImported(MaterialItem material)
        {
            // A material with no interventions, or whose first intervention has no diagnoses,
            // counts as not imported. Only the first one decides.
            return material.Interventions.Count > 0 && material.Interventions[0].Diagnoses.Count > 0 && material.Interventions[0].Diagnoses[0].ParentDiagnose?.Status?.SKScode == "TMTABA04";
        }

        public static bool IsResultImported(ResultItem result)
        {
            return result.ForFilterOnlyInterventionItem.Diagnoses.Count > 0 && result.ForFilterOnlyInterventionItem.Diagnoses[0].ParentDiagnose?.Status?.SKScode == "TMTABA04";
        }

        public static bool IsSchemaImported(SchemaItem schema)
        {
            // Unlike the other tests, this one expects at least one diagnose on the schema's
            // intervention, because it indexes the first one without a count check.
            return schema.InterventionItem.Diagnoses[0].ParentDiagnose?.Status?.SKScode == "TMTABA04";
        }

        internal static bool IsNoteImported(NoteItem note)
        {
            // Dispatches on the type of the note's journal item; any other type, including null,
            // counts as not imported.
            switch (note.JournalItem)
            {
                case InterventionItem ii:
                    return IsInterventionImported(ii);
                case DiagnoseItem di:
                    return IsDiagnoseImported(di);
                case MaterialItem mi:
                    return IsMaterialImported(mi);
                case ResultItem ri:
                    return IsResultImported(ri);
                default:
                    return false;
            }
        }
    }
}
