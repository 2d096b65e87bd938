/*
 * Loads an EPDS journal schema data object into this control's date picker, checkboxes, text boxes
 * and header labels, and passes UI actions on to the owner through internal events. fillGUI is the
 * loading entry point: it first calls FillSaveInfo to fill the creator, creation date and
 * visit-number checkboxes, then copies each question's answer flags and score.
 * ConfigureSchemaSaveOption is called separately by the owner to set the save button's Enabled
 * state from the loaded object and a changed flag the owner tracks. The button click and the GUI
 * watcher's change notification are raised again as Save and ContentChanged, with the original
 * sender and arguments.
 */
#region Using

using PrireRel.General;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.BM.EPDSSchema;
using System;
using System.Windows.Forms;
using log4net;
#endregion Using

namespace PrireRel.ObdeRa.Parent.UI.EPDSSchema
{
  /// <summary>
  /// Shows an EPDS journal schema.
  /// </summary>
  public partial class EPDSSchemaControl : UserControl
  {
    /// <summary>
    /// Raised from the save button's click handler with the button as sender, so subscribers
    /// receive the control's own click arguments rather than a new event object.
    /// </summary>
    internal event EventHandler Save;
    internal event EventHandler ContentChanged;
    internal event EventHandler ScoreInvalidated;

    private void buttonctrlEPDSSchemaSave_Click(object sender, EventArgs e)
    {
      Save(sender, e);
    }

    /// <summary>
    /// Runs when the GUI watcher reports an edit. It forwards the notification only when someone
    /// has subscribed, so a control with no listener ignores edits quietly.
    /// </summary>
    private void guiWatcher1_ContentChanged(Object sender, EventArgs e)
    {
      // Notify
      if (ContentChanged != null)
        ContentChanged(sender, e);
    }

    /// <summary>
    /// The save button is enabled only when there is something to save and editing is still
    /// allowed. For an existing object, the button is on only when UIHelper.AllowJournalEdit
    /// accepts its Documented value and hasContentChanged is true. For a null object, the changed
    /// flag alone decides it.
    /// </summary>
    internal void ConfigureSchemaSaveOption(EPDSJournalSchemaDataObject obj, bool hasContentChanged)
    {
      if (obj != null)
      {
        // When AllowJournalEdit rejects the Documented value, the button stays disabled even if
        // the content changed. For example, a locked object with hasContentChanged true still ends
        // with Enabled false.
        if (UIHelper.AllowJournalEdit(obj.Documented))
        {
          if (hasContentChanged)
          {
            buttonctrlEPDSSave.Enabled = true;
          }
          else
          {
            buttonctrlEPDSSave.Enabled = false;
          }
        }
        else
        {
          buttonctrlEPDSSave.Enabled = false;
        }
      }
      else
      {
        // A null object takes this branch, so no AllowJournalEdit check is made. Changes to a
        // schema with no object can always be saved.
        buttonctrlEPDSSave.Enabled = hasContentChanged;
      }
    }


    /// <summary>
    /// obj must not be null, because its fields are read at once, starting with the FillSaveInfo
    /// call. Answer flags that are null are skipped rather than cleared, so those checkboxes keep
    /// whatever state they already had. Reusing the control for another object can therefore leave
    /// earlier ticks in place.
    /// </summary>
    internal void fillGUI(EPDSJournalSchemaDataObject obj)
    {
      FillSaveInfo(obj);
      // The visit date is assigned with no null check, unlike the nullable answer flags below.
      simpleDateTimePickerEPDSVisitationondate.Value = obj.Visitationsdato;
      // The header is filled first by FillSaveInfo. After that, each question follows the same
      // pattern: its four answer checkboxes, each set only when its flag is non-null, then its
      // score text box.
      if (!obj.EPDSFirstBorn.IsNull)
      {
        checkBoxEPDSFirstBorn.Checked = obj.EPDSFirstBorn.Value;
      }
      if (!obj.EPDSSecondBorn.IsNull)
      {
        checkBoxEPDSSecondBorn.Checked = obj.EPDSSecondBorn.Value;
      }
      if (!obj.EPDSMumAge.IsNull)
      {
        textBoxEPDSMumAge.Text = obj.EPDSMumAge.Value.ToString();
      }
      if (!obj.EPDSChildAge.IsNull)
      {
        textBoxEPDSChildAge.Text = obj.EPDSChildAge.Value.ToString();
      }
      if (!obj.EPDS1LaughAsBefore.IsNull)
      {
        checkBoxEPDS1LaughAsBefore.Checked = obj.EPDS1LaughAsBefore.Value;
      }
      if (!obj.EPDS1LaughNotAsBefore.IsNull)
      {
        checkBoxEPDS1LaughNotAsBefore.Checked = obj.EPDS1LaughNotAsBefore.Value;
      }
      if (!obj.EPDS1LaughNotAsUsual.IsNull)
      {
        checkBoxEPDS1LaughNotAsUsally.Checked = obj.EPDS1LaughNotAsUsual.Value;
      }
      if (!obj.EPDS1LaughNotAtAll.IsNull)
      {
        checkBoxEPDS1LaughNotAtAll.Checked = obj.EPDS1LaughNotAtAll.Value;
      }
      // Each question's score is written without any null test, as the text that the score's
      // ToString returns. The stored score is shown as is; it is not recalculated from the ticked
      // boxes here.
      textBoxEPDS1LaughScore.Text = obj.EPDS1LaughScore.ToString();
      if (!obj.EPDS2JoyAsBefore.IsNull)
      {
        checkBoxEPDS2JoyAsBefore.Checked = obj.EPDS2JoyAsBefore.Value;
      }
      if (!obj.EPDS2JoyNotAsBefore.IsNull)
      {
        checkBoxEPDS2JoyNotAsBefore.Checked = obj.EPDS2JoyNotAsBefore.Value;
      }
      if (!obj.EPDS2JoyNotAsUsual.IsNull)
      {
        checkBoxEPDS2JoyNotAsUsal.Checked = obj.EPDS2JoyNotAsUsual.Value;
      }
      if (!obj.EPDS2JoyNotAtAll.IsNull)
      {
        checkBoxEPDS2JoyNotAtAll.Checked = obj.EPDS2JoyNotAtAll.Value;
      }
      textBoxEPDS2JoyScore.Text = obj.EPDS2JoyScore.ToString();
      if (!obj.EPDS3BlameMostTime.IsNull)
      {
        checkBoxEPDS3BlameMostTime.Checked = obj.EPDS3BlameMostTime.Value;
      }
      if (!obj.EPDS3BlameSomeTime.IsNull)
      {
        checkBoxEPDS3BlameSomeTime.Checked = obj.EPDS3BlameSomeTime.Value;
      }
      if (!obj.EPDS3BlameNotOften.IsNull)
      {
        checkBoxEPDS3BlameNotOften.Checked = obj.EPDS3BlameNotOften.Value;
      }
      if (!obj.EPDS3BlameNotAtAll.IsNull)
      {
        checkBoxEPDS3BlameNotAtAll.Checked = obj.EPDS3BlameNotAtAll.Value;
      }
      textBoxEPDS3BlameScore.Text = obj.EPDS3BlameScore.ToString();
      if (!obj.EPDS4WorriedNotAtAll.IsNull)
      {
        checkBoxEPDS4WorriedNotAtAll.Checked = obj.EPDS4WorriedNotAtAll.Value;
      }
      if (!obj.EPDS4WorriedAlmostNever.IsNull)
      {
        checkBoxEPDS4WorriedNever.Checked = obj.EPDS4WorriedAlmostNever.Value;
      }
      if (!obj.EPDS4WorriedSomeTime.IsNull)
      {
        checkBoxEPDS4WorriedSomeTime.Checked = obj.EPDS4WorriedSomeTime.Value;
      }
      if (!obj.EPDS4WorriedOften.IsNull)
      {
        checkBoxEPDS4WorriedOften.Checked = obj.EPDS4WorriedOften.Value;
      }
      textBoxEPDS4WorriedScore.Text = obj.EPDS4WorriedScore.ToString();
      if (!obj.EPDS5PanicOften.IsNull)
      {
        checkBoxEPDS5PanicOften.Checked = obj.EPDS5PanicOften.Value;
      }
      if (!obj.EPDS5PanicSomeTime.IsNull)
      {
        checkBoxEPDS5PanicSomeTime.Checked = obj.EPDS5PanicSomeTime.Value;
      }
      if (!obj.EPDS5PanicHardlyNever.IsNull)
      {
        checkBoxEPDS5PanicHardlyNever.Checked = obj.EPDS5PanicHardlyNever.Value;
      }
      if (!obj.EPDS5PanicNotAtAll.IsNull)
      {
        checkBoxEPDS5PanicNotAtAll.Checked = obj.EPDS5PanicNotAtAll.Value;
      }
      textBoxEPDS5PanicScore.Text = obj.EPDS5PanicScore.ToString();
      if (!obj.EPDS6TooMuchMostOfTime.IsNull)
      {
        checkBoxEPDS6TooMuchMostOfTime.Checked = obj.EPDS6TooMuchMostOfTime.Value;
      }
      if (!obj.EPDS6TooMuchSomeTime.IsNull)
      {
        checkBoxEPDS6TooMuchSomeTime.Checked = obj.EPDS6TooMuchSomeTime.Value;
      }
      if (!obj.EPDS6TooMuchMostAsUsual.IsNull)
      {
        checkBoxEPDS6TooMuchMostAsUsually.Checked = obj.EPDS6TooMuchMostAsUsual.Value;
      }
      if (!obj.EPDS6TooMuchAsUsual.IsNull)
      {
        checkBoxEPDS6TooMuchAsUsually.Checked = obj.EPDS6TooMuchAsUsual.Value;
      }
      textBoxEPDS6TooMuchScore.Text = obj.EPDS6TooMuchScore.ToString();
      if (!obj.EPDS7SleepProblemYesVery.IsNull)
      {
        checkBoxEPDS7SleepProblemYesVery.Checked = obj.EPDS7SleepProblemYesVery.Value;
      }
      if (!obj.EPDS7SleepproblemYesSometime.IsNull)
      {
        checkBoxEPDS7SleepproblemYesSometime.Checked = obj.EPDS7SleepproblemYesSometime.Value;
      }
      if (!obj.EPDS7SleepProblemHardlyAny.IsNull)
      {
        checkBoxEPDS7SleepProblemHardlyAny.Checked = obj.EPDS7SleepProblemHardlyAny.Value;
      }
      if (!obj.EPDS7SleepProblemNotAtAll.IsNull)
      {
        checkBoxEPDS7SleepProblemNotAtAll.Checked = obj.EPDS7SleepProblemNotAtAll.Value;
      }
      textBoxEPDS7SleepProblemScore.Text = obj.EPDS7SleepProblemScore.ToString();
      if (!obj.EPDS8SadMostOfTime.IsNull)
      {
        checkBoxEPDS8SadMostOfTime.Checked = obj.EPDS8SadMostOfTime.Value;
      }
      if (!obj.EPDS8SadOften.IsNull)
      {
        checkBoxEPDS8SadOften.Checked = obj.EPDS8SadOften.Value;
      }
      if (!obj.EPDS8SadSometime.IsNull)
      {
        checkBoxEPDS8SadSometime.Checked = obj.EPDS8SadSometime.Value;
      }
      if (!obj.EPDS8SadNotAtAll.IsNull)
      {
        checkBoxEPDS8SadNotAtAll.Checked = obj.EPDS8SadNotAtAll.Value;
      }
      textBoxEPDS8SadScore.Text = obj.EPDS8SadScore.ToString();
      if (!obj.EPDS9UnhappyMostTime.IsNull)
      {
        checkBoxEPDS9UnhappyMostTime.Checked = obj.EPDS9UnhappyMostTime.Value;
      }
      if (!obj.EPDS9UnhappyOften.IsNull)
      {
        checkBoxEPDS9UnhappyOften.Checked = obj.EPDS9UnhappyOften.Value;
      }
      if (!obj.EPDS9UnhappySometime.IsNull)
      {
        checkBoxEPDS9UnhappySometime.Checked = obj.EPDS9UnhappySometime.Value;
      }
      if (!obj.EPDS9UnhappyNotAtAll.IsNull)
      {
        checkBoxEPDS9UnhappyNotAtAll.Checked = obj.EPDS9UnhappyNotAtAll.Value;
      }
      textBoxEPDS9UnhappyScore.Text = obj.EPDS9UnhappyScore.ToString();
      if (!obj.EPDS10DamageOften.IsNull)
      {
        checkBoxEPDS10DamageOften.Checked = obj.EPDS10DamageOften.Value;
      }
      if (!obj.EPDS10DamageSometime.IsNull)
      {
        checkBoxEPDS10DamageSometime.Checked = obj.EPDS10DamageSometime.Value;
      }
      if (!obj.EPDS10DamageAlmostnever.IsNull)
      {
        checkBoxEPDS10DamageAlmostnever.Checked = obj.EPDS10DamageAlmostnever.Value;
      }
      if (!obj.EPDS10DamageNever.IsNull)
      {
        checkBoxEPDS10DamageNever.Checked = obj.EPDS10DamageNever.Value;
      }
      textBoxEPDS10DamageScore.Text = obj.EPDS10DamageScore.ToString();
      // The summary section follows the same null-skipping rule for its three checkboxes.
      if (!obj.EPDSSummarizeNoFillIn.IsNull)
      {
        checkBoxEPDSSummarizeNoFillIn.Checked = obj.EPDSSummarizeNoFillIn.Value;
      }
      if (!obj.EPDSSummarizeReasons.IsNull)
      {
        checkBoxEPDSSummarizeReasons.Checked = obj.EPDSSummarizeReasons.Value;
      }
      if (!obj.EPDSSummarizeReference.IsNull)
      {
        checkBoxEPDSSummarizeReference.Checked = obj.EPDSSummarizeReference.Value;
      }
      // The free-text reasons and the total score are assigned directly. The total comes from the
      // stored EPDSSummarizeScore, not from the ten question scores shown above.
      textBoxEPDSSummarizeReasons.Text = obj.EPDSSummarizeReasonsText;
      textBoxEPDSSummarizeScore.Text = obj.EPDSSummarizeScore.ToString();      
    }

    /// <summary>
    /// Fills the header with who created the schema and when, plus the first, second and third time
    /// checkboxes. It can be called on its own, and fillGUI calls it before the answers.
    /// </summary>
    internal void FillSaveInfo(EPDSJournalSchemaDataObject obj)
    {
      // Looks up the DocumentedBy id through the person data manager and casts the result to
      // DentistObject so that its initials can be shown.
      DentistObject dentObj = (DentistObject)DataManagerFactory.personDataManager.GetObjectByID(obj.DocumentedBy);

      // If the lookup returns no person, a warning is logged with the id and the label shows "?",
      // so loading continues without a creator.
      if (dentObj == null)
      {
        log.Warn("No dentist found for id " + obj.DocumentedBy);
        this.labelEPDSVisitCreatorValue.Text = "?";
      }
      else
      {
        this.labelEPDSVisitCreatorValue.Text = dentObj.Initials;
      }

      // The creation date is shown as two-digit day and month and a four-digit year, separated by
      // hyphens.
      this.labelEPDSVisitCreateDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");

      if (!obj.EPDS1stTime.IsNull)
      {
        checkBoxEPDS1stTime.Checked = obj.EPDS1stTime.Value;
      }

      if (!obj.EPDS2ndTime.IsNull)
      {
        checkBoxEPDS2ndTime.Checked = obj.EPDS2ndTime.Value;
      }
      // EPDS3rdTime is tested with HasValue, while the first two flags use IsNull. This flag is a
      // different nullable type from the other two, but the rule is the same: a missing value
      // leaves the checkbox unchanged.
      if (obj.EPDS3rdTime.HasValue)
      {
        checkBoxEPDS3rdTime.Checked = obj.EPDS3rdTime.Value;
      }


    }
  }
}
