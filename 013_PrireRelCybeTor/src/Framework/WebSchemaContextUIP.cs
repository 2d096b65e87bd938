/*
 * Abstract base that adds printing and returning browser content to the patient journal context
 * base, for subclasses to implement.
 */
using PrireRel.CybeTor.WebSchemas.Properties;

namespace PrireRel.CybeTor.Framework
{
    public abstract class WebSchemaContextUIP : PatientJournalContextUIPBase, IWebSchemaContextUIP
    {
        private static readonly log4net.ILog log = log4net.LogManager.GetLogger(typeof(WebSchemaContextUIP));
        public abstract void Print();
        public abstract string ReturnBrowserContent();

    }
}
