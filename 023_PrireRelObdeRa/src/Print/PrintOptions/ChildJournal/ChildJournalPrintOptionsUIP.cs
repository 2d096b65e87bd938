/*
 * Runs the "Vælg indhold" step of function F740, where the user picks which parts of a child's
 * journal to output. startFunction must receive a ChildObject under "childObject"; it creates the
 * options control and hooks its Print and Cancel events. On Print, the chosen flags are copied
 * into ChildJournalPrintOptions. They are then either handed back to a calling function or used
 * right here to print the journal or store it as a PDF. Completion is reported as Canceled or
 * Successful through OnFunctionCompletion.
 */
using System;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.DocumentStore;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Print.DataSets;

namespace PrireRel.ObdeRa.Print.PrintOptions.ChildJournal
{
    public class ChildJournalPrintOptionsUIP : BaseUIP
    {
        private ChildJournalPrintOptionsControl ctrl = null;

        private ChildObject childObject = null;

        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public ChildJournalPrintOptionsUIP()
        {
            this.FunctionID = "F740";
            this.FunctionName = "Vælg indhold";
        }

        public override void startFunction()
        {
            // Passes null arguments on to the overload.
            this.startFunction(null);
        }

        public override void startFunction(FunctionArguments args)
        {
            // The control is created and set as MainControl before the arguments are checked.
            this.ctrl = new ChildJournalPrintOptionsControl();

            this.MainControl = this.ctrl;

            // Check parameters
            if (args != null && args.Contains("childObject") && args["childObject"] != null && typeof(ChildObject).IsAssignableFrom(args["childObject"].GetType()))
            {
                this.childObject = (ChildObject)args["childObject"];
            }
            else
            {
                // A missing, null or wrongly typed childObject stops the function here, before any
                // event handler is attached.
                throw new ArgumentException("Cannot call F740 without a childObject");
            }

            // Handlers are attached only after a valid child has been stored, so Ctrl_Print can
            // rely on childObject.
            this.ctrl.Print += new EventHandler<ChildJournalPrintOptionsEventArgs>(Ctrl_Print);

            this.ctrl.Cancel += new EventHandler(Ctrl_Cancel);
        }

        private void Ctrl_Cancel(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
            // Cancel ends the function with status Canceled and no return values.
            args.CompletionStatus = enumFunctionCompletionStatus.Canceled;

            this.OnFunctionCompletion(this, args);
        }

        private void Ctrl_Print(object sender, ChildJournalPrintOptionsEventArgs e)
        {
            if (this.childObject == null)
            {
                // Should not happen due to StartFunction. Unable to test from the gui.
                return;
            }

            // With no section checked, the user is told so and the function stays open, because no
            // completion is raised.
            if (ctrl.IsAnythingChecked == false)
            {
                MessageBox.Show("Ingen afsnit valgt. Vælg mindst ét afsnit og prøv igen.");
                return;
            }

            // Every flag and both range bounds are copied one to one from the event;
            // PrintToDocumentStore is not part of the options and is passed separately.
            ChildJournalPrintOptions options = new ChildJournalPrintOptions
            {
                BasicInfo = e.BasicInfo,
                FamilyInfo = e.FamilyInfo,
                Diet = e.Diet,
                Health = e.Health,
                Growth = e.Growth,
                Continuation = e.Continuation,
                ContinuationRangeBegin = e.ContinuationRangeBegin,
                ContinuationRangeEnd = e.ContinuationRangeEnd,
                MaternityVisit = e.MaternityVisit,
                EstablishingVisitation = e.EstablishingVisitation,
                TwoToThreeMonthVisit = e.TwoToThreeMonthVisit,
                FourToSixMonthVisit = e.FourToSixMonthVisit,
                EightToTenMonthVisit = e.EightToTenMonthVisit,
                Development = e.Development,
                IntroductorySchooling = e.IntroductorySchooling,
                PreSchoolHealth = e.PreSchoolHealth,
                PreSchoolQuestion = e.PreSchoolQuestion,
                PreSchoolSightHearing = e.PreSchoolSightHearing,
                LeavingSchool = e.LeavingSchool,
                MedComMessages = e.MedComMessages
            };

            FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();

            // When another function is waiting for a result, nothing is printed here: the options
            // and the document-store choice go back in ReturnValues for the caller to act on.
            if (this.IsCallbackRequired == true)
            {
                args.ReturnValues["childJournalPrintOptions"] = options;
                args.ReturnValues["printToDocumentStore"] = e.PrintToDocumentStore;
            }
            else
            {
                try
                {                   
                    // The cursor is reset in finally, so it returns to the arrow even if printing
                    // or storing throws.
                    Cursor.Current = Cursors.WaitCursor;
                    TMCrystalReportsPrinter printer = new TMCrystalReportsPrinter();
                    
                    if (e.PrintToDocumentStore == true)
                    {
                        // The name is "Udskrift af journal " plus today's date as day-month-year;
                        // ".pdf" is appended for the file name, and the bare name is passed as the
                        // other name argument.
                        var fileName = "Udskrift af journal " + DateTime.Now.ToString("dd-MM-yyyy");
                        var bytes = printer.GetJournalPdf(childObject, options);
                        var pDsResponse = DocumentStoreHelper.CreateDocumentStoreDocument(bytes, fileName + ".pdf", fileName, childObject.EntityId, "Udskrift", false);

                        // A failed store returns without raising completion, so the function stays
                        // open.
                        if (pDsResponse.Success == false)
                        {
                            return ;
                        }
                    }
                    else
                    {
                        printer.PrintJournal(childObject,options);
                    }
                    
                }
                finally
                {
                    Cursor.Current = Cursors.Arrow;
                }
            }

            // Reached after a callback hand-off or after a finished print or store. Success is
            // reported in both cases, with ReturnValues filled only in the callback case.
            args.CompletionStatus = enumFunctionCompletionStatus.Successful;

            this.OnFunctionCompletion(this, args);
        }
    }
}
