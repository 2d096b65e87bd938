/*
 * Drives the schema page by script: it hides the manual-request button, clicks the page's print
 * button, and raises a save event that carries the current decider's user id.
 */
using PrireRel.CybeTor.WebSchema.UI;

namespace PrireRel.CybeTor.WebSchema.PocheSchema.UI
{
    // Methods used by PocheSchemaUIP to interact with the PBH schema
    internal class PocheSchemaControl : WebSchemaControl
    {
        internal PocheSchemaControl()
        {
            this.buttonManualRequest.Visible = false;
        }

        internal void ClickPrintButton()
        {
            ClickElementWithId("printButton");
        }

        internal void ClickSaveButton()
        {
            // If no decider is set, the id is null, and RaiseCustomEvent then writes an empty
            // string as the dentistId value.
            RaiseCustomEvent("SaveWithDentistId", ("dentistId", PrireRel.Framework.Statics.CurrentDecider?.UserId.ToString()));
        }
    }
}
