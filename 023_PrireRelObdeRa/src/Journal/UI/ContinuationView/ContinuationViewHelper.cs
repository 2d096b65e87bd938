/*
 * Maps continuation types to the category stored with them, gives forms fixed-dialog window
 * settings, and saves a new continuation from frmShowContinuation. The save reads the type, the
 * BVL checkbox and the text from the form, builds a ContinuationItem, derives its category through
 * the mapping, and passes it to a ContinuationBusinessManager created for the given entity id.
 * While the save runs, the form is locked and shows a wait cursor.
 */
using System.Windows.Forms;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Journal.UI.ContinuationView
{
    internal class ContinuationViewHelper
    {
        /// <summary>
        /// Only the two consent types read bvl: IndividualConsent with bvl true gives ConsentBVL
        /// and with false gives Consent. Every other type ignores the flag.
        /// </summary>
        public static enumContinuationCategory ContinuationTypeToContinuationCategory(enumContinuationType continuationType, bool bvl)
        {
            switch (continuationType)
            {
                case enumContinuationType.AdministrativeNote:
                    return enumContinuationCategory.Administration;
                case enumContinuationType.ChildsBook:
                    return enumContinuationCategory.Healthcare;
                case enumContinuationType.Consultation:
                    return enumContinuationCategory.Healthcare;
                case enumContinuationType.PhysicalExamination:
                    return enumContinuationCategory.PhysicalTherapist;
                case enumContinuationType.Guidance:
                    return enumContinuationCategory.Healthcare;
                case enumContinuationType.HomeVisit:
                    return enumContinuationCategory.Healthcare;
                case enumContinuationType.Konsultation:
                    return enumContinuationCategory.Healthcare;
                case enumContinuationType.Note:
                    return enumContinuationCategory.Healthcare;
                case enumContinuationType.MedicalExamination:
                    return enumContinuationCategory.Doctor;
                case enumContinuationType.DietitianNote:
                    return enumContinuationCategory.Dietician;
                case enumContinuationType.OccupationalNote:
                    return enumContinuationCategory.OccupationalTherapist;
                case enumContinuationType.Besoegspakke:
                    return enumContinuationCategory.Healthcare;
                case enumContinuationType.NetworkMeeting:
                    return enumContinuationCategory.Doctor;
                case enumContinuationType.MarteMeo:
                    return enumContinuationCategory.Healthcare;
                case enumContinuationType.RoutineSupport:
                    return enumContinuationCategory.Healthcare;
                case enumContinuationType.Observation:
                    return enumContinuationCategory.Healthcare;
                // GeneralConsent has no body of its own, so it falls through to the consent branch
                // shared with IndividualConsent.
                case enumContinuationType.GeneralConsent:
                case enumContinuationType.IndividualConsent:
                    if (bvl)
                    {
                        return enumContinuationCategory.ConsentBVL;
                    }
                    else
                    {
                        return enumContinuationCategory.Consent;
                    }
                // Any type not listed above, including an undefined numeric enum value, falls back
                // to Healthcare.
                default:
                    return enumContinuationCategory.Healthcare;
            }
        }

        /// <summary>
        /// Only sets properties so the form behaves as a fixed-size dialog centered on its parent;
        /// it does not show the form.
        /// </summary>
        public static void PrepForm(Form f)
        {
            f.StartPosition = FormStartPosition.CenterParent;
            f.ShowInTaskbar = false;
            f.MaximizeBox = false;
            f.FormBorderStyle = FormBorderStyle.FixedDialog;
        }

        /// <summary>
        /// Returns the same object that was handed to add, so the caller holds exactly what the
        /// business manager received.
        /// </summary>
        public static ContinuationItem SaveContinuationText(frmShowContinuation f, int entityId)
        {
            // Disabling the form stops the user from editing or resubmitting during the save; the
            // finally block restores the cursor and the enabled state even when add throws.
            f.Enabled = false;
            f.Cursor = Cursors.WaitCursor;
            try
            {
                ContinuationItem ci = new ContinuationItem();
                // SelectedValue is unboxed straight to the enum, so the combo box must have a
                // selection backed by an enumContinuationType value, or the cast throws.
                ci.ContinuationType = (enumContinuationType)f.comboBoxType.SelectedValue;
                // The category is never picked by the user; it is derived from the chosen type,
                // with the BVL checkbox deciding only for consent types.
                ci.ContinuationCategory = ContinuationViewHelper.ContinuationTypeToContinuationCategory(ci.ContinuationType, f.checkBoxBVL.Checked);
                ci.Text = f.textBoxText.Text;

                // A new manager is created for each save and is scoped to entityId.
                ContinuationBusinessManager cbm = new ContinuationBusinessManager(entityId);
                cbm.add(ci);
                return ci;
            }
            finally
            {
                f.Cursor = Cursors.Arrow;
                f.Enabled = true;
            }
        }
    }
}
