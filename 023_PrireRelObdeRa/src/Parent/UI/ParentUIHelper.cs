/*
 * Opens a standard activity for a parent record by building a launch request for function "F9100"
 * and passing it to the given UI process. The request carries the parent object, the current
 * user's person record and, when the general configuration sets one, a default district or local
 * area. Lookups go through data managers that are fetched once from the factory and kept in static
 * fields.
 */
using System.Windows.Forms;

using PrireRel.Data;
using static PrireRel.Framework.Statics;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.District.DL;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.LocalArea.DL;
using PrireRel.ObdeRa.Parent;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.Config.UI;

namespace PrireRel.ObdeRa.Parent.UI
{
    public class ParentUIHelper
    {
        // Command arguments to passed in pushNotifications
        public const string CONST_PUSH_ARGUMENT_PARENT_DATA_SAVED = "ParentDataSaved";


        public static void LaunchStandardActivity(BaseUIP uip, ParentObject parent)
        {


            LaunchFunctionEventAgrs functionLaunchPageArgsArgs = new LaunchFunctionEventAgrs("F9100");
            functionLaunchPageArgsArgs.FuncArgs["entityObject"] = parent;

            GeneralConfig config = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);
            // The district default wins, so a configured local area is used only when no district
            // is set; with neither set, no location argument is added.
            if (config.DefaultChairId != null)
            {
                DistrictObject district = (DistrictObject)ddm.GetObjectByID(config.DefaultChairId.Value.ToString());
                functionLaunchPageArgsArgs.FuncArgs["district"] = district;
            }
            else if (config.DefaultLocalAreaId != null)
            {
                LocalAreaObject localarea = (LocalAreaObject)locdm.GetObjectByID(config.DefaultLocalAreaId.Value.ToString());
                functionLaunchPageArgsArgs.FuncArgs["localarea"] = localarea;
            }


            // The current user's numeric id is turned into a string for the lookup by id.
            var person = (PersonObject)pdm.GetObjectByID(PrireRel.Framework.Statics.TMCUser.UserId.ToString());
            functionLaunchPageArgsArgs.FuncArgs["person"] = person;


            // The UI process is passed as both the target and the sender of the request.
            uip.OnFunctionLaunchRequest(uip, functionLaunchPageArgsArgs);
        }

        /// <summary>
        /// These static fields are set before the method first reads them, so every launch shares
        /// the same manager instances.
        /// </summary>
        private static DistrictDataManager ddm = (DistrictDataManager)DataManagerFactory.districtDataManager;
        private static PersonDataManager pdm = (PersonDataManager)DataManagerFactory.personDataManager;
        private static LocalAreaDataManager locdm = (LocalAreaDataManager)DataManagerFactory.localAreaDataManager;
        private static readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
    }
}
