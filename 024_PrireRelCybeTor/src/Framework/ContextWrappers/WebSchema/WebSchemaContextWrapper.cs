/*
 * Patient-journal context wrapper whose print menu item calls Print on the wrapped UI object.
 */
using log4net;
using System;
using PrireRel.CybeTor.Framework.ContextWrappers.PatientJournalContext;

namespace PrireRel.CybeTor.Framework.ContextWrappers.WebSchema
{
    public class WebSchemaContextWrapper : PatientJournalContextWrapper
    {
        private static readonly ILog log = LogManager.GetLogger(typeof(WebSchemaContextWrapper));

        /// <summary>
        /// Does nothing when the wrapped object doesn't implement IWebSchemaContextUIP.
        /// </summary>
        protected override void menuItemPrint_Click(object sender, EventArgs e)
        {
            (WrappedUIP as IWebSchemaContextUIP)?.Print();
        }
    }
}
