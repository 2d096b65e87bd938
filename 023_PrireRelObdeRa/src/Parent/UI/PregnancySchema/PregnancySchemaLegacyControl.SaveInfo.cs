/*
 * Keeps the pre-pregnancy relation sub-options in step with the Yes checkbox, and shows who
 * documented a schema and when. The checkbox handler enables the sub-options and the comments box
 * only while Yes is checked. In every other case it disables them and clears their values. The
 * shared skipCheckBoxHandlers flag is raised for the whole run, so any re-entry caused by the
 * handler's own Checked writes returns at once. The UIP calls FillSaveInfo after a successful
 * save.
 */
using System;
using System.Reflection;
using System.Windows.Forms;
using static PrireRel.Framework.Statics;
using PrireRel.General;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.BM.PregnancySchema;
using PrireRel.ObdeRa.Parent.DL;
using log4net;
using NullableTypes;
using DataManagerFactory = PrireRel.ObdeRa.Data.DataManagerFactory;
using PrireRel.Data;

namespace PrireRel.ObdeRa.Parent.UI.PregnancySchema
{
    public partial class PregnancySchemaLegacyControl : UserControl
    {
        private void CheckBoxPersonalRelationPregnancyPrePreg_CheckedChanged(object sender, EventArgs e)
        {
            if (skipCheckBoxHandlers) return;

            skipCheckBoxHandlers = true;

            try
            {
                // The direct cast throws for a sender that is not a CheckBox, so the null test
                // below only catches a null sender.
                CheckBox checkBox = (CheckBox)sender;
                if (checkBox != null && checkBox.Checked && checkBox == checkBoxPersonalRelationPregnancyPrePregYes)
                {
                    checkBoxPersonalRelationPregnancyPrePregMentalCom.Enabled = true;
                    checkBoxPersonalRelationPregnancyPrePregOther.Enabled = true;
                    checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Enabled = true;
                    checkBoxPersonalRelationPragnancyPrePregNoCom.Enabled = true;
                    textBoxPersonalRelationPregnancyPrePregComments.Enabled = true;
                }
                else
                {
                    checkBoxPersonalRelationPregnancyPrePregMentalCom.Enabled = false;
                    checkBoxPersonalRelationPregnancyPrePregOther.Enabled = false;
                    checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Enabled = false;
                    checkBoxPersonalRelationPragnancyPrePregNoCom.Enabled = false;
                    textBoxPersonalRelationPregnancyPrePregComments.Enabled = false;

                    checkBoxPersonalRelationPregnancyPrePregMentalCom.Checked = false;
                    checkBoxPersonalRelationPregnancyPrePregOther.Checked = false;
                    checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Checked = false;
                    checkBoxPersonalRelationPragnancyPrePregNoCom.Checked = false;
                    textBoxPersonalRelationPregnancyPrePregComments.Text = "";
                }
            }
            finally
            {
                // The flag is reset in finally so that an exception cannot leave every later
                // checkbox change ignored.
                skipCheckBoxHandlers = false;
            }
        }

        internal void FillSaveInfo(PregnancyJournalSchemaDataObject obj)
        {
            // The direct cast lets a null result through but throws if the person found is not a
            // DentistObject.
            DentistObject createdBy = (DentistObject)DataManagerFactory.personDataManager.GetObjectByID(obj.DocumentedBy);
            if (createdBy == null)
            {
                log.Warn("No dentist found for id " + obj.DocumentedBy);
                // An unknown author id is logged and shown as "?" instead of failing the display.
                labelCreator.Text = "?";
            }
            else
            {
                labelCreator.Text = createdBy.Initials;
            }

            // The date is shown as day-month-year, with a two-digit day and month.
            labelPersonalRelationPregnancyCreationDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");
        }

        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
