/*
 * Shows a card that embeds the function with ID "M610" inside the control's panelM610 and closes
 * itself when buttonLUK is clicked. startFunction(args) runs the base start with the arguments and
 * then the parameterless startFunction. That method builds the control, makes it MainControl and
 * sets the user wrapping context. It then sends a launch request carrying the logged-in user's ID
 * and this function's ID, keeps the returned Guid, and disables the save, create, delete, print
 * and appointment menu items.
 */
using System;
using System.Windows.Forms;

using PrireRel.CybeTor.Patient;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Patient.UI.ReferralCard
{
    public class ReferralsCardUIP : UserContextUIPBase
    {
        private ctrlReferralsCard ctrl;

        /// <summary>
        /// Holds the LaunchedGuid that the launch request reports back for the embedded M610
        /// function.
        /// </summary>
        private Guid GUIDm610;
        public override void Close()
        {
            base.Close();
        }
        public override void Dispose()
        {
            base.Dispose(true);
        }

        public override void Dispose(bool disposing)
        {
            base.Dispose(disposing);
        }

        public override void startFunction()
        {
            IsDirty = false;
            ctrl = new ctrlReferralsCard();
            this.MainControl = ctrl;

            this.setWrappingContext(enumUIPContext.User);

            // Launch M610
            LaunchFunctionEventAgrs oArgs = new LaunchFunctionEventAgrs("M610", false, null, null);
            // The ViewPort can only point at panelM610 once ctrl exists, so the launch has to come
            // after the control is created.
            oArgs.ViewPort = ctrl.panelM610;
            oArgs.FuncArgs["dentistId"] = LoggedUserProfile.UserId;
            oArgs.FuncArgs["fromModule"] = FunctionID;
            OnFunctionLaunchRequest(this, oArgs);
            // LaunchedGuid is read after OnFunctionLaunchRequest returns, so it holds whatever the
            // request's handlers set.
            this.GUIDm610 = oArgs.LaunchedGuid;

            ctrl.buttonLUK.Click += new EventHandler(LukClicked);

            this.MenuItemSave.Enabled = false;
            this.MenuItemCreate.Enabled = false;
            this.MenuItemDelete.Enabled = false;
            this.MenuItemPrint.Enabled = false;
            this.MenuItemCreateAppointment.Enabled = false;
        }

        public override void DynamicEventHandler(object sender, EventArgs e)
        {
            return;
        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);

            // The parameterless overload does all the setup, so both entry points end in the same
            // state.
            startFunction();

        }
        /// <summary>
        /// Closing is always allowed, whatever IsDirty holds.
        /// </summary>
        public override bool QueryClose()
        {
            return true;
        }
        public ReferralsCardUIP()
        {
            this.FunctionID = "M710";
            this.FunctionName = "Henvisninger";
        }

        public override void OnUIPActivated()
        {
            this.ctrl.buttonLUK.Focus();
        }

        private void LukClicked(object sender, System.EventArgs e)
        {
            this.Close();
        }

    }
}
