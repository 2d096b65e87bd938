namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
    using System.Reflection;
    using BM.DevelopmentSchema;
    using Controls;
    using System.Windows.Forms;
    using Framework;
    using log4net;

    /// <summary>
    /// Base user control class that defines common behavior for chart page user controls.
    /// See ctrlKontrolInaktionPage, ctrlKontrolInaktion9_12Page.
    /// </summary>
    public class DevChartPageBase : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Enables or disables the whole array for one visit type. An array whose dash for that
        /// visit is hidden stays disabled whatever allow says. Visit types other than A1–D1 leave
        /// Enabled unchanged.
        /// </summary>
        internal void AllowVisitationEdit(ctrlCheckBoxArray ctrl, BM.DevelopmentSchema.enumVisitationType visit, bool allow)
        {
            switch (visit)
            {
                case BM.DevelopmentSchema.enumVisitationType.A1:
                    ctrl.Enabled = ctrl.ShowADash? allow: false;
                    break;
                case BM.DevelopmentSchema.enumVisitationType.B1:
                    ctrl.Enabled = ctrl.ShowBDash ? allow : false;
                    break;
                case BM.DevelopmentSchema.enumVisitationType.C1:
                    ctrl.Enabled = ctrl.ShowCDash ? allow : false;
                    break;
                case BM.DevelopmentSchema.enumVisitationType.D1:
                    ctrl.Enabled = ctrl.ShowDDash ? allow : false;
                    break;
            }
        }

        /// <summary>
        /// Determines if a checkbox should be toggled based on the checked logic.
        /// </summary>
        /// <param name="ctrl">The checkboxarray containing the checkbox.</param>
        /// <param name="visType">The visitation type for a given checkbox.</param>
        /// <returns></returns>
        internal bool ShowAndChecked(ctrlCheckBoxArray ctrl, BM.DevelopmentSchema.enumVisitationType visType)
        {
            // The visit type's enum value is used directly as the checkbox element index.
            var idx = (int)visType;
            // An element that is not shown for this visit never blocks, so true is returned
            // without reading its checkbox.
            if (!this.ShowByVisitationType(ctrl, visType))
                return true;
            return ctrl.getCheckBoxItem(idx).Checked == false;
        }

        /// <summary>
        /// Determines if a checkbox should be toggled based on the show-logic.
        /// </summary>
        /// <param name="ctrl">The checkboxarray containing the checkbox.</param>
        /// <param name="visType">The visitation type for a given checkbox.</param>
        /// <returns></returns>
        internal bool ShowByVisitationType(ctrlCheckBoxArray ctrl, BM.DevelopmentSchema.enumVisitationType visType)
        {
            switch (visType)
            {
                case BM.DevelopmentSchema.enumVisitationType.A1:
                    return ctrl.ShowADash;
                case BM.DevelopmentSchema.enumVisitationType.B1:
                    return ctrl.ShowBDash;
                case BM.DevelopmentSchema.enumVisitationType.C1:
                    return ctrl.ShowCDash;
                case BM.DevelopmentSchema.enumVisitationType.D1:
                    return ctrl.ShowDDash;
                // Visit types other than A1–D1 count as not shown.
                default:
                    return false;
            }
        }

		/// <summary>
		/// Set all controls of type ctrlCheckBoxArray other than the sender to have a specific element in the checkbox array unchecked and disabled. This is used when handling the checked event from a ctrlCheckboxArray control. We don't want we don't want any disabled element to be checked.
		/// </summary>
        internal void SetChildrenExceptSenderEnabledStateFalse(System.Windows.Forms.Panel parent, object sender, ArrayEventArgs e)
        {
            // We use an element wise arraylist, so if one element is checked, all elements with the same index in the other checkbox arrays should be unchecked.
            foreach (ctrlCheckBoxArray x in UIHelper.GetControlsOfType(parent, typeof(ctrlCheckBoxArray)))
            {
                // Reference comparison: only the array that raised the event keeps its element.
                // Every other array has that element cleared and is disabled as a whole, so one
                // index can be claimed by one array only.
                if (x != sender)
                {
                    x.getCheckBoxItem(e.ElementIndex).Checked = false;
                    x.getCheckBoxItem(e.ElementIndex).Enabled = false;
                    x.Enabled = false;
                }
            }
        }

        /// <summary>
		/// Sets all checkboxes of a specific element index in all ctrlCheckBoxArrays other than the sender to be enabled, except to countervail the show-logic.
		/// </summary>
        internal void SetChildrenExceptSenderEnabledStateBasedOnShowLogic(System.Windows.Forms.Panel parent, object sender, ArrayEventArgs e)
        {
            // First re-enable the element in every array, the sender included. The show flags
            // below then decide which whole arrays are usable again.
            foreach (var x in UIHelper.GetControlsOfType(parent, typeof(ctrlCheckBoxArray)))
            {
                ((ctrlCheckBoxArray)x).getCheckBoxItem(e.ElementIndex).Enabled = true;
            }

            // Then apply "showlogic".
            foreach (ctrlCheckBoxArray x in UIHelper.GetControlsOfType(parent, typeof(ctrlCheckBoxArray)))
            {
                if (x != sender)
                {
                    // Element indexes 0–3 pair with the A–D show flags. Any other index leaves the
                    // array's Enabled as it was.
                    switch (e.ElementIndex)
                    {
                        case 0:
                            x.Enabled = x.ShowADash ? true : false;
                            break;
                        case 1:
                            x.Enabled = x.ShowBDash? true : false;
                            break;
                        case 2:
                            x.Enabled = x.ShowCDash? true : false;
                            break;
                        case 3:
                            x.Enabled = x.ShowDDash? true : false;
                            break;
                    }
                }
            }
        }

        /// <summary>
        /// Handles the CheckedCtrlCheckboxArray event in the standard way:
        /// If the checkbox element is checked ("Ja"), then the same checkbox element index is disabled in all other ctrlCheckBoxArray controls on this user control.
        /// If the checkbox is unchecked ("Nej"), then the corresponding checkbox is enabled in the other ctrlCheckBoxArray controls, regardless of the content of the checkbox element index in those other ctrlCheckBoxArray controls. 
        /// Note that this is a business rule design decision, which might change in the future.
        /// </summary>
        protected void StandardCheckedChangeHandling(object sender, ArrayEventArgs e, System.Windows.Forms.Panel p)
        {
            // Do we need to disable all other elements with same index?
            if (((ctrlCheckBoxArray)sender).getCheckBoxItem(e.ElementIndex).Checked)
            {
                // Checking claims the index for the sender alone. sender must be a
                // ctrlCheckBoxArray, or the cast in the condition throws.
                this.SetChildrenExceptSenderEnabledStateFalse(p, sender, e);
            }
            else
            {
                // Always behave in a standard way: reset all checkboxes of same index among
                // other checkbox arrays to default state (enabled)
                SetChildrenExceptSenderEnabledStateBasedOnShowLogic(p, sender, e);
            }
        }

        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
    }
}
