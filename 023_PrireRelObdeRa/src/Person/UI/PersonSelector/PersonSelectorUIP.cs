/*
 * Drives a selector with three combo boxes (local area, district and person), where the district
 * and person lists depend on the chosen local area. startFunction builds the control and fills the
 * local area box first, because the other two fills read its selection. It then fills districts
 * and persons, and only after that hooks the local-area change event. Changing the local area
 * refills both dependent boxes and keeps their earlier choices where those are still listed. The
 * control's Select and Cancel events end the function through OnFunctionCompletion, and Select
 * returns the chosen ids.
 */
using System;

using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.LocalArea.DL;
using PrireRel.ObdeRa.Config.UI;

namespace PrireRel.ObdeRa.Person.UI.PersonSelector
{
    /// <summary>
    /// Carries the ids reported by the control's Select event; Ctrl_Select copies all three, nulls
    /// included, into the completion return values.
    /// </summary>
    public class SelectEventArgs : System.EventArgs
    {
        public int? LocalAreaId;
        public int? DistrictId;
        public int? PersonId;
        
        public SelectEventArgs(int? localAreaId, int? districtId, int? personId)
        {
            LocalAreaId = localAreaId;
            DistrictId = districtId;
            PersonId = personId;
        }
    }
    public class PersonSelectorUIP : BaseUIP
    {
        private PersonSelectorControl ctrl;
        
        /// <summary>
        /// Each box shows its items' "Name" property and gets a "-" wildcard entry; the code treats
        /// index 0 as that wildcard and index 1 as the first real item.
        /// </summary>
        private const string CONST_COMBOBOX_DISTRICT_WILDCARD = "-";
        private const string CONST_COMBOBOX_DISTRICT_DISPLAY = "Name";
        private const string CONST_COMBOBOX_PERSON_WILDCARD = "-";
        private const string CONST_COMBOBOX_PERSON_DISPLAY = "Name";
        private const string CONST_COMBOBOX_LOCALAREA_WILDCARD = "-";
        private const string CONST_COMBOBOX_LOCALAREA_DISPLAY = "Name";


        /// <summary>
        /// Read once when the UIP is constructed; it supplies the preferred local area id and the
        /// preferred district id (DefaultChairId).
        /// </summary>
        private GeneralConfig gc = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);
        
        
        public PersonSelectorUIP()
        {
            FunctionID = "F1510";
            FunctionName = "Sundhedsplejerske";
        }


        public override void startFunction()
        {
            startFunction(null);
        }

        /// <summary>
        /// args is not used. The change handler is attached after the initial fills, so setting the
        /// first selection does not trigger a second refill.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            ctrl = new PersonSelectorControl();
            MainControl = ctrl;

            FillLocalAreaCombobox();
            // False on the first fill, since no earlier selection exists to keep.
            FillDistrictCombobox(false);
            FillPersonCombobox(false);

            ctrl.comboBoxLocalArea.SelectedIndexChanged += new System.EventHandler(ComboBoxLocalArea_SelectedIndexChanged);

            ctrl.Select += new System.EventHandler<SelectEventArgs>(Ctrl_Select);
            ctrl.Cancel += new EventHandler(Ctrl_Cancel);
            ctrl.Enabled = true;
        }

        private void ComboBoxLocalArea_SelectedIndexChanged(object sender, EventArgs e)
        {
            FillDistrictCombobox(true);
            FillPersonCombobox(true);
        }

        private void FillLocalAreaCombobox()
        {
            DataManagerFactory.localAreaDataManager.GetDataList(new SingleFieldFilter("isActive", true)).Populate(ctrl.comboBoxLocalArea, CONST_COMBOBOX_LOCALAREA_DISPLAY, CONST_COMBOBOX_LOCALAREA_WILDCARD);
            // The configured id is compared as a string against the box values. If it is missing
            // or not listed, the first real entry is chosen, or the wildcard when the list holds
            // only the wildcard (Items.Count 1 gives index 0).
            if(gc.DefaultLocalAreaId.HasValue)
            {
                if(ctrl.comboBoxLocalArea.ContainsValue(gc.DefaultLocalAreaId.Value.ToString()))
                {
                    ctrl.comboBoxLocalArea.SelectedValue = gc.DefaultLocalAreaId.Value.ToString();
                }
                else
                {
                    if (ctrl.comboBoxLocalArea.Items.Count > 1) ctrl.comboBoxLocalArea.SelectedIndex = 1;
                    else ctrl.comboBoxLocalArea.SelectedIndex = 0;
                }
            }
            else
            {
                if (ctrl.comboBoxLocalArea.Items.Count > 1) ctrl.comboBoxLocalArea.SelectedIndex = 1;
                else ctrl.comboBoxLocalArea.SelectedIndex = 0;
            }

        }

        private void FillDistrictCombobox(bool preserveOldSelections)
        {
            // Captured before Populate runs, so the previous choice can be restored after the list
            // is rebuilt.
            object oldSelectionValue = ctrl.comboBoxDistrict.SelectedValue;
            // A real local area limits the list to its active districts; the wildcard lists every
            // active district.
            if (ctrl.comboBoxLocalArea.SelectedIndex > 0)
            {
                LocalAreaObject la = (LocalAreaObject)ctrl.comboBoxLocalArea.SelectedItem;
                DataManagerFactory.districtDataManager.Populate(ctrl.comboBoxDistrict, la.ActiveDistricts(DataManagerFactory.districtDataManager), CONST_COMBOBOX_DISTRICT_DISPLAY, CONST_COMBOBOX_DISTRICT_WILDCARD);
            }
            else
            {
                DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("isActive", true)).Populate(ctrl.comboBoxDistrict, CONST_COMBOBOX_DISTRICT_DISPLAY, CONST_COMBOBOX_DISTRICT_WILDCARD);
            }

            // Restores the old district only on a refill, and only when it is still in the new
            // list; otherwise the defaults below apply.
            if (preserveOldSelections && ctrl.comboBoxDistrict.ContainsValue(oldSelectionValue)) ctrl.comboBoxDistrict.SelectedValue = oldSelectionValue;
            else
            {
                if (ctrl.comboBoxDistrict.Items.Count > 1)
                {
                    // With at least one real district, the configured DefaultChairId wins if it is
                    // listed; otherwise index 1 is used.
                    if(gc.DefaultChairId.HasValue)
                    {
                        if(ctrl.comboBoxDistrict.ContainsValue(gc.DefaultChairId.Value.ToString()))
                        {
                            ctrl.comboBoxDistrict.SelectedValue = gc.DefaultChairId.Value.ToString();
                        }
                        else
                        {
                            ctrl.comboBoxDistrict.SelectedIndex = 1;
                        }
                    }
                    else
                    {
                        ctrl.comboBoxDistrict.SelectedIndex = 1;
                    }
                }
                else ctrl.comboBoxDistrict.SelectedIndex = 0;
            }
        }


        private void FillPersonCombobox(bool preserveOldSelections)
        {
            object oldSelectionValue = ctrl.comboBoxHealthcarePerson.SelectedValue;
            // Same filtering as districts: the selected area's active persons, or every active
            // person when the wildcard is selected.
            if (ctrl.comboBoxLocalArea.SelectedIndex > 0)
            {
                LocalAreaObject la = (LocalAreaObject)ctrl.comboBoxLocalArea.SelectedItem;

                DataManagerFactory.personDataManager.Populate(ctrl.comboBoxHealthcarePerson, la.ActivePersons(DataManagerFactory.personDataManager), CONST_COMBOBOX_PERSON_DISPLAY, CONST_COMBOBOX_PERSON_WILDCARD);
            }
            else
            {
                DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)).Populate(ctrl.comboBoxHealthcarePerson, CONST_COMBOBOX_PERSON_DISPLAY, CONST_COMBOBOX_PERSON_WILDCARD);
            }

            if (preserveOldSelections && ctrl.comboBoxHealthcarePerson.ContainsValue(oldSelectionValue)) ctrl.comboBoxHealthcarePerson.SelectedValue = oldSelectionValue;
            else
            {
                if (ctrl.comboBoxHealthcarePerson.Items.Count > 1)
                {
                    // The default person is the logged-in user when the user's id is listed;
                    // otherwise it is the first real entry.
                    if(ctrl.comboBoxHealthcarePerson.ContainsValue(PrireRel.Framework.Statics.CurrentUser.UserId.ToString()))
                    {
                        ctrl.comboBoxHealthcarePerson.SelectedValue = PrireRel.Framework.Statics.CurrentUser.UserId.ToString();
                    }
                    else
                    {
                        ctrl.comboBoxHealthcarePerson.SelectedIndex = 1;
                    }
                }
                else ctrl.comboBoxHealthcarePerson.SelectedIndex = 0;
            }
        }

        

        /// <summary>
        /// Cancel ends the function with Canceled status and sets no return values.
        /// </summary>
        private void Ctrl_Cancel(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs completeArgs = new FunctionCompleteEventArgs();
            completeArgs.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            OnFunctionCompletion(this, completeArgs);
        }

        /// <summary>
        /// Success returns the three ids under the keys "LocalAreaId", "DistrictId" and "PersonId".
        /// </summary>
        private void Ctrl_Select(object sender, SelectEventArgs e)
        {
            FunctionCompleteEventArgs completeArgs = new FunctionCompleteEventArgs();
            completeArgs.CompletionStatus = enumFunctionCompletionStatus.Successful;
            completeArgs.ReturnValues["LocalAreaId"] = e.LocalAreaId;
            completeArgs.ReturnValues["DistrictId"] = e.DistrictId;
            completeArgs.ReturnValues["PersonId"] = e.PersonId;
            OnFunctionCompletion(this, completeArgs);
        }
    }
}
