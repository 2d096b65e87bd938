/*
 * Gives child schema UI processes a way to announce that popup content was saved. The three flag
 * methods raise the inherited OnObjectPush with a single true argument, asking the receiving
 * process to reload from the pushed arguments. The two parent welfare methods skip that event and
 * instead look up every open process registered under two function ids each, calling
 * NotifyEnvironmentChange with the flag plus the child and parent objects.
 */
using PrireRel.ObdeRa.Framework;
using log4net;
using ChildDL = PrireRel.ObdeRa.Child.DL;
using ParentDL = PrireRel.ObdeRa.Parent.DL;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Child.UI
{
    /// <summary>
    /// Base class for Child Schems
    /// </summary>
    public abstract class ChildSchemaUIP : BaseUIP
    {
        /// <summary>
        /// One logger shared by all subclasses, named after ChildSchemaUIP.
        /// </summary>
        private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        protected void PushObjectHealthChartDataSaved()
        {
            log.Debug("Content of the popup was saved. Using the push system to tell our parent UIP about it.");

            FunctionArguments funcArgs = new FunctionArguments();
            // The key has the same text as
            // ChildUIHelper.CONST_PUSH_ARGUMENT_HEALTH_CHART_DATA_SAVED, so receivers can test it
            // by that constant; the diet and child details methods follow the same pattern.
            funcArgs.Add("HealthChartDataSaved", true);
            this.OnObjectPush(this, new ObjectPushEventArgs(ObjectPushRequest.RecievingFunctionProcessNeedsToLoadDataFromNewlyPushedArguments, funcArgs));
        }

        protected void PushObjectDietDataSaved()
        {
            log.Debug("Content of the popup was saved. Using the push system to tell our parent UIP about it.");

            FunctionArguments funcArgs = new FunctionArguments();
            funcArgs.Add("DietDataSaved", true);
            this.OnObjectPush(this, new ObjectPushEventArgs(ObjectPushRequest.RecievingFunctionProcessNeedsToLoadDataFromNewlyPushedArguments, funcArgs));
        }
        protected void PushObjectChildDetailsDataSaved()
        {
            log.Debug("Content of the popup was saved. Using the push system to tell our parent UIP about it.");

            FunctionArguments funcArgs = new FunctionArguments();
            funcArgs.Add("ChildDetailsDataSaved", true);
            this.OnObjectPush(this, new ObjectPushEventArgs(ObjectPushRequest.RecievingFunctionProcessNeedsToLoadDataFromNewlyPushedArguments, funcArgs));
        }

        protected void PushObjectParentWelfareMotherDataSaved(ChildDL.ChildObject child, ParentDL.ParentObject mother)
        {
            log.Debug("Content of the popup was saved. Using the push system to tell the ParentWelfareMotherSchemaUIP about it.");

            FunctionArguments funcArgs = new FunctionArguments();
            funcArgs.Add("ParentWelfareMotherDataSaved", true);
            funcArgs.Add("ParentObject", mother);
            funcArgs.Add("ChildObject", child);
            
            // If no process is registered under F4100 or F4105, both loops do nothing and the save
            // is not announced; a process found under both ids is notified once per id.
            foreach(IUIProcess uip in this.uipManager.FindUIPsByFunctionId("F4100"))
                uip.NotifyEnvironmentChange(funcArgs);
            foreach(IUIProcess uip in this.uipManager.FindUIPsByFunctionId("F4105"))
                uip.NotifyEnvironmentChange(funcArgs);
        }

        protected void PushObjectParentWelfareFatherDataSaved(ChildDL.ChildObject child, ParentDL.ParentObject father)
        {
            log.Debug("Content of the popup was saved. Using the push system to tell the ParentWelfareFatherSchemaUIP about it.");

            FunctionArguments funcArgs = new FunctionArguments();
            funcArgs.Add("ParentWelfareFatherDataSaved", true);
            funcArgs.Add("ParentObject", father);
            funcArgs.Add("ChildObject", child);
            
            // Mirrors the mother method, using F4110 and F4115 and the father flag.
            foreach(IUIProcess uip in this.uipManager.FindUIPsByFunctionId("F4110"))
                uip.NotifyEnvironmentChange(funcArgs);
            foreach(IUIProcess uip in this.uipManager.FindUIPsByFunctionId("F4115"))
                uip.NotifyEnvironmentChange(funcArgs);
        }
    }
}
