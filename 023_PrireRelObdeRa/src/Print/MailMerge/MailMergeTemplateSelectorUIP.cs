/*
 * Lets the user pick a mail-merge template and runs the merge over children and/or parents taken
 * from the function arguments. startFunction builds the control, collects children and parents
 * from the argument keys, and requires at least one of the two to be non-empty. When both are
 * present it shows a child/parent radio choice and makes the panel taller. It also fills the
 * template combo box from the "mergeFile" keyword kept in kw, which the merge button later uses to
 * turn the chosen item into a file name, so startFunction must run before any button is clicked.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.General;
using PrireRel.NemSMS.BM;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Group.DL;
using PrireRel.ObdeRa.Institution.DL;
using PrireRel.ObdeRa.Print;
using PrireRel.ObdeRa.Relation.DL;
using PrireRel.ObdeRa.Parent.DL;
using InstitutionObject = PrireRel.ObdeRa.Institution.DL.InstitutionObject;

namespace PrireRel.ObdeRa.Print.MailMerge
{
    /// <summary>

    /// Denne klasse implementerer funktionen til at vælge merge-skabelon.

    /// 

    /// Følgende argumenter kan medsendes fra funktionskaldet:

    ///     - class:   a klasse medsendes som argument: dennes børn indgår i udtrykket

    /// </summary>

    public partial class MailMergeTemplateSelectorUIP : BaseUIP
    {
        /// <summary>
        /// Created anew on every startFunction call and set as MainControl, so handlers are never
        /// attached twice to the same control.
        /// </summary>
        private ctrlMailMergeTemplateSelector ctrl;
        /// <summary>
        /// Filled once in startFunction; after a successful start at most one of children and
        /// parents is empty, never both.
        /// </summary>
        private IEnumerable<ChildObject> children;
        private IEnumerable<ParentObject> parents;
        /// <summary>
        /// Shared between startFunction, which populates the combo box from it, and the merge click
        /// handler, which maps the selected item's text back to a template value.
        /// </summary>
        private Keyword kw;
        /// <summary>
        /// True only when both lists are non-empty; RunMerge then merges just the list chosen by
        /// the radio buttons instead of every non-empty list.
        /// </summary>
        private bool bothPersonTypesExist;

        /// <summary>
        /// MainControl is assigned before the args check, so a null-args call still leaves the new
        /// control attached when the exception is thrown.
        /// </summary>
        public override void startFunction(PrireRel.ObdeRa.Framework.FunctionArguments args)
        {
            ctrl = new ctrlMailMergeTemplateSelector();
            this.MainControl = ctrl;

            // The parameterless startFunction passes null, so starting without arguments always
            // ends here.
            if (args == null)
                throw new ArgumentException("F750 can not be started without args.");

            // NOTE: 'children' og 'parents' begge til brug for min. ét af dem er udfyldt...

            children = ResolveChildren(args);
            parents = ResolveParents(args);

            // Both resolvers return empty collections, not null, when no matching key exists, so
            // this is the check that rejects arguments naming no person source.
            if ((NemSMSUtils.IsNullOrEmpty(children)) && (NemSMSUtils.IsNullOrEmpty(parents)))
                throw new ArgumentException("F750 can not be started without children or parents.");

            if (!NemSMSUtils.IsNullOrEmpty(children) && !NemSMSUtils.IsNullOrEmpty(parents))
            {
                ctrl.labelSelectPerson.Visible = true;
                ctrl.radioButtonChildren.Visible = true;
                ctrl.radioButtonParents.Visible = true;
                bothPersonTypesExist = true;

                // Extra height for the radio row, added to both the inner panel and the control;
                // e.g. a 200-pixel panel becomes 240.
                var diff = 40;
                ctrl.panel2.Size = new Size(ctrl.panel2.Width, ctrl.panel2.Height + diff);
                ctrl.Size = new Size(ctrl.Width, ctrl.Height + diff);
            }

            ctrl.buttonMailMerge.Click += new EventHandler(ButtonMailMerge_Click);
            ctrl.buttonCancel.Click += buttonCancel_Click;

            kw = DataManagerFactory.keywordManager.GetKeyword("mergeFile");
            kw.Populate(ctrl.ComboBoxSelectMergeTemplate, null, null);
        }

        public override void startFunction()
        {
            this.startFunction(null);
        }

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs fe = new FunctionCompleteEventArgs();
            fe.CompletionStatus = enumFunctionCompletionStatus.Canceled;

            this.OnFunctionCompletion(this, fe);
        }

        /// <summary>
        /// Reads the selected template, resolves its file name through kw and runs the merge,
        /// retrying once with the warning suppressed if the user confirms.
        /// </summary>
        private void ButtonMailMerge_Click(object sender, EventArgs e)
        {
            KeywordItem item;
            string mergeFileName = "";
            if (ctrl.ComboBoxSelectMergeTemplate.SelectedItem != null)
            {
                item = (KeywordItem)ctrl.ComboBoxSelectMergeTemplate.SelectedItem;
            }
            else
            {
                throw new ApplicationException("Ingen template valgt!");
            }

            //Lav kun mergefil hvis der er valgt et dokument
            if (kw.Items != null)
            {
                // If kw.Items is null, mergeFileName stays empty and the check below throws.
                mergeFileName = kw.GetItemValue(item.Text);
            }

            if (mergeFileName == "")
                throw new System.ApplicationException("Ingen template fundet!");

            // The same manager instance is reused for the confirmed second run.
            var mm = new MailMergeManager();
            try
            {
                RunMerge(mm, mergeFileName, false);
            }
            catch (ArgumentException)
            {
                // Any ArgumentException from the first run leads to this prompt; answering No ends
                // the click without raising a completion event.
                if (MessageBox.Show("Udtrækket indeholder børn med status Mors. Ønsker du at fortsætte?", "ADVARSEL!", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) == DialogResult.Yes)
                {
                    RunMerge(mm, mergeFileName, true);
                }
            }
        }

        /// <summary>
        /// With both types present the radio button picks one list. Otherwise exactly one list is
        /// non-empty after startFunction's checks, so one merge call runs.
        /// </summary>
        private void RunMerge(MailMergeManager mm, string TemplatePath, bool suppressWarning)
        {
            if (bothPersonTypesExist)
            {
                if (ctrl.radioButtonChildren.Checked)
                    mm.merge(children, TemplatePath, suppressWarning);
                else
                    mm.merge(parents, TemplatePath, suppressWarning);
            }
            else
            {
                if (!NemSMSUtils.IsNullOrEmpty(children)) mm.merge(children, TemplatePath, suppressWarning);
                if (!NemSMSUtils.IsNullOrEmpty(parents)) mm.merge(parents, TemplatePath, suppressWarning);
            }
        }

        /// <summary>
        /// Each recognised key adds its children in key order, and other keys are ignored. Overlaps
        /// are kept, so a child given under "child" and also inside a "class" appears twice. The
        /// plural keys are cast to List&lt;T&gt; and fail with an invalid cast for any other
        /// collection type.
        /// </summary>
        private static IEnumerable<ChildObject> ResolveChildren(FunctionArguments args)
        {
            var result = new List<ChildObject>();
            foreach (var key in args.Keys)
            {
                switch (key)
                {
                    case "child":
                        result.Add((ChildObject)args["child"]);
                        break;
                    case "children":
                        result.AddRange((IEnumerable<ChildObject>)args["children"]);
                        break;
                    case "class":
                        result.AddRange(RelationHelper.GetChildrenFromClass((ClassObject)args["class"]));
                        break;
                    case "classes":
                        foreach (var klasse in (List<ClassObject>)args["classes"])
                            result.AddRange(RelationHelper.GetChildrenFromClass(klasse));
                        break;
                    case "group":
                        result.AddRange(RelationHelper.GetChildrenFromGroup((GroupObject)args["group"]));
                        break;
                    case "groups":
                        foreach (var gruppe in (List<GroupObject>)args["groups"])
                            result.AddRange(RelationHelper.GetChildrenFromGroup(gruppe));
                        break;
                    case "institution":
                        result.AddRange(RelationHelper.GetChildrenFromInstitution((InstitutionObject)args["institution"]));
                        break;
                    case "institutions":
                        foreach (var institution in (List<InstitutionObject>)args["institutions"])
                            result.AddRange(RelationHelper.GetChildrenFromInstitution(institution));
                        break;
                }
            }
            return result.ToArray();
        }

        /// <summary>
        /// Only "parent" and "parents" are read; parents are never derived from classes, groups or
        /// institutions.
        /// </summary>
        private static IEnumerable<ParentObject> ResolveParents(FunctionArguments args)
        {
            var result = new List<ParentObject>();
            foreach (string key in args.Keys)
            {
                switch (key)
                {
                    case "parent":
                        result.Add((ParentObject)args[key]);
                        break;
                    case "parents":
                        result.AddRange((IEnumerable<ParentObject>)args[key]);
                        break;
                }
            }
            return result;
        }

        /// <summary>
        /// Logger named after the declaring type, found by reflection from within the static field
        /// initializer.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
