/*
 * Shows an attachment-picker control and turns the user's button choice into a completion result
 * for the function that launched it. The journal and cancel buttons complete straight away. The
 * file, supplementary and URL buttons launch function F80012 with an attachment type and pass its
 * completion on unchanged as this function's own. startFunction must run first, because it builds
 * the control and wires every handler.
 */
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Delegates;
using PrireRel.Interfaces;
using PrireRel.General.MedCom;
using PrireRel.General.MedCom.XML.ClinicalEmail;

namespace PrireRel.ObdeRa.MedCom.UI.Messages
{
    public class MedComAttachmentUIP : BaseUIP
    {
        private MedComAttachmentControl ctrl;
        /// <summary>
        /// Set only when the start arguments hold an IPerson under "PersonObject"; otherwise it
        /// stays null, and the `as` cast also gives null for any other type.
        /// </summary>
        private IPerson person;

        public MedComAttachmentUIP()
        {
            FunctionID="F80011";
            FunctionName = "Vedhæftninger";
        }
        /// <summary>
        /// the function launcher calls this method for function F80011
        /// </summary>
        public override void startFunction()
        {
            // With no arguments, no person is recorded, so file attachments later pass a null
            // person.
            startFunction(null);
        }
        /// <summary>
        /// the function launcher calls this method for function F80011
        /// </summary>
        /// <param name="args">FunctionArgumens</param>
        public override void startFunction(FunctionArguments args)
        {
            ctrl = new MedComAttachmentControl();
            // The new control becomes the visible content before the handlers are attached below.
            MainControl = ctrl;
            ctrl.buttonFil.Enabled = true;
            if (args != null && args.Contains("PersonObject"))
            {
                person = args["PersonObject"] as IPerson;
            }
            //add button event handlers
            ctrl.buttonUrl.Click += new EventHandler(buttonUrl_Click);
            ctrl.buttonSup.Click += new EventHandler(buttonSup_Click);
            ctrl.buttonFil.Click += new EventHandler(buttonFil_Click);
            ctrl.buttonJournal.Click += new EventHandler(buttonJournal_Click);
            ctrl.buttonCancel.Click += new EventHandler(buttonCancel_Click);
        }

        /// <summary>
        /// Completes without opening a dialog and returns a CLINICAL reference that describes a PDF
        /// journal, stored under the key "reference" with Successful status.
        /// </summary>
        private void buttonJournal_Click(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs fcargs = new FunctionCompleteEventArgs();
            fcargs.CompletionStatus = enumFunctionCompletionStatus.Successful;

            FunctionArguments args = new FunctionArguments();
            MedComReference mcRef = new MedComReference(MedComReference.ReferenceType.CLINICAL);
            mcRef.BinExtension = ObjectExtensionCodeType.PdfJournal;
            mcRef.BinType = ObjectCodeType.Other;
            mcRef.Description = "journal.pdf";
            args["reference"] = mcRef;
             
            fcargs.ReturnValues = args;
            OnFunctionCompletion(this, fcargs);
        }
        private void buttonCancel_Click(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs fcargs = new FunctionCompleteEventArgs();
            // No return values are set, so the caller gets only the Canceled status.
            fcargs.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            OnFunctionCompletion(this, fcargs);
        }

        private void buttonFil_Click(object sender, EventArgs e)
        {
            FunctionArguments args = new FunctionArguments();
            args["AttachmentType"] = MedComReference.ReferenceType.FILE;
            // Only the file attachment type receives the person; it is null if none was supplied
            // at start.
            args["PersonObject"] = person;
            LaunchFunctionEventAgrs largs = new LaunchFunctionEventAgrs("F80012", new UIPCallBackDelegate(F80012_Response), args);
            largs.title = "Tilføj Fil vedhæftning";
            OnFunctionLaunchRequest(this, largs);
        }

        private void buttonSup_Click(object sender, EventArgs e)
        {
            FunctionArguments args = new FunctionArguments();
            // The MEDCOM and URL launches pass only the attachment type, with no person.
            args["AttachmentType"] = MedComReference.ReferenceType.MEDCOM;
            LaunchFunctionEventAgrs largs = new LaunchFunctionEventAgrs("F80012", new UIPCallBackDelegate(F80012_Response), args);
            largs.title = "Tilføj Sup vedhæftning";
            OnFunctionLaunchRequest(this, largs);
        }

        private void buttonUrl_Click(object sender, EventArgs e)
        {
            FunctionArguments args = new FunctionArguments();
            args["AttachmentType"] = MedComReference.ReferenceType.URL;
            LaunchFunctionEventAgrs largs = new LaunchFunctionEventAgrs("F80012", new UIPCallBackDelegate(F80012_Response), args);
            largs.title = "Tilføj Url vedhæftning";
            OnFunctionLaunchRequest(this, largs);
        }
        /// <summary>
        /// This is the shared callback for all three F80012 launches. The child's status and return
        /// values are forwarded untouched, so a cancel in F80012 also cancels this function.
        /// </summary>
        private void F80012_Response(FunctionCompleteEventArgs fcargs)
        {
            OnFunctionCompletion(this, fcargs);
        }
    }
}
