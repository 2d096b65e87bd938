/*
 * Runs a template-selection step for a parent mail merge. startFunction builds the selector
 * control, collects parents from the arguments, wires both buttons and fills the combo box from
 * the "mergeFile" keyword. The merge button resolves the chosen item's value and merges the
 * collected parents; Cancel reports a Canceled completion. The fields ctrl, parents and kw are set
 * by startFunction and read by the click handlers, so startFunction must run first.
 */
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;
using DL=PrireRel.ObdeRa.Parent.DL;
using Framework=PrireRel.ObdeRa.Framework;
using log4net;
using PrireRel.General;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Print.MailMerge
{
    public class ParentMailMergeTemplateSelectorUIP : Framework.BaseUIP
    {
        public ParentMailMergeTemplateSelectorUIP()
        {
            FunctionID = "F751";
            FunctionName = "Vælg skabelon";
        }

        private ctrlMailMergeTemplateSelector ctrl;
        private IEnumerable<DL.ParentObject> parents;
        private Keyword kw;
        public override void startFunction(Framework.FunctionArguments args)
        {
            ctrl = new ctrlMailMergeTemplateSelector();
            // ctrl and MainControl are assigned before the argument checks, so they are set even
            // when startFunction then throws.
            MainControl = ctrl;
            if (args == null)
            {
                throw new System.ArgumentException("F751 can not be started without args.");
            }
            parents = ResolveArgs(args);
            if (parents == null)
            {
                throw new System.ArgumentException("F751 can not be started without parents.");
            }
            ctrl.buttonMailMerge.Click += ButtonMailMerge_Click;
            ctrl.buttonCancel.Click += buttonCancel_Click;
            // kw is kept in a field because the merge handler uses it again to turn the selected
            // item's text into its value.
            kw = DataManagerFactory.keywordManager.GetKeyword("mergeFile");
            kw.Populate(ctrl.ComboBoxSelectMergeTemplate, null, null);

        }

        public override void startFunction()
        {
            startFunction(null);
        }

        private void buttonCancel_Click(object sender, System.EventArgs e)
        {
            // Cancelling only raises the completion event with status Canceled.
            Framework.FunctionCompleteEventArgs args = new Framework.FunctionCompleteEventArgs();
            args.CompletionStatus = Framework.enumFunctionCompletionStatus.Canceled;
            OnFunctionCompletion(this, args);
        }

        private void ButtonMailMerge_Click(object sender, System.EventArgs e)
        {
            string mtpl;
            if (ctrl.ComboBoxSelectMergeTemplate.SelectedItem != null)
            {
                KeywordItem sel = (KeywordItem)ctrl.ComboBoxSelectMergeTemplate.SelectedItem;
                // mtpl stays empty when the keyword has no items; the check below turns that into
                // an exception.
                mtpl = "";
                if (kw.Items != null)
                {
                    mtpl = kw.GetItemValue(sel.Text);
                }
            }
            else
                throw new System.ApplicationException("Ingen template valgt!");
            // An empty value stops the merge with an exception, whether it comes from missing
            // items or from GetItemValue.
            if (mtpl == "")
                throw new System.ApplicationException("Ingen template fundet!");
            MailMergeManager mgr = new MailMergeManager();
            try
            {
                mgr.merge(parents, mtpl, false);
            }
            catch (System.ArgumentException)
            {
                // The first merge passes false. If it throws ArgumentException, the user sees a
                // Yes/No warning, and only Yes repeats the merge with true; No ends the handler
                // with nothing merged.
                if(MessageBox.Show("Udtrækket indeholder børn med status Mors. Ønsker du at fortsætte?", "ADVARSEL!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) == DialogResult.Yes)
                {
                    mgr.merge(parents, mtpl, true);
                }

            }
            
        }

        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// The "parent" key adds one object and "parents" adds a whole sequence; other keys are
        /// skipped. If both keys are present, they combine in key enumeration order. The result is
        /// an empty list, not null, when neither key is present. A value of the wrong type makes
        /// its cast throw.
        /// </summary>
        private static IEnumerable<DL.ParentObject> ResolveArgs(Framework.FunctionArguments args)
        {
            List<DL.ParentObject> ret = new List<DL.ParentObject>();
            foreach (string key in args.Keys)
            {
                switch (key)
                {
                    case "parent":
                        ret.Add((DL.ParentObject)args[key]);
                        break;
                    case "parents":
                        ret.AddRange((IEnumerable<DL.ParentObject>)args[key]);
                        break;
                }
            }

            return ret;
        }
    }
}
