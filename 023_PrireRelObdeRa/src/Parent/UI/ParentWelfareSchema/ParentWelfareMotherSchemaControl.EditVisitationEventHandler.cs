/*
 * Declares, inside the partial mother welfare schema control, a delegate type for visitation edit
 * handlers and a logger for the class.
 */
#region

using System.Windows.Forms;

using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Parent.BM;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;

#endregion

namespace PrireRel.ObdeRa.Parent.UI.ParentWelfareSchema
{
    public partial class ParentWelfareMotherSchemaControl : UserControl
    {
        public delegate void EditVisitationEventHandler(
            ParentWelfareMotherSchemaVisitationTypes visitation);

        /// <summary>
        /// The logger is named after the declaring type, which reflection finds when the type
        /// initializes.
        /// </summary>
        private static readonly log4net.ILog log = log4net.LogManager.GetLogger(
            System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
    }
}
