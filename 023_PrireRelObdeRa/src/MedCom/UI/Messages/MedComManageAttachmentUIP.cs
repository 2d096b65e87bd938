/*
 * Builds one MedComReference from the attachment form and hands it back through function
 * completion. startFunction reads the attachment kind, shapes the form for it and wires the
 * buttons. Browse fills in the path of a file, OK checks the input for the kind and completes with
 * the reference, and Cancel completes with no return values. The handlers use the control and kind
 * that startFunction stores, so it must run first.
 */
using System;
using System.IO;
using System.Windows.Forms;
using PrireRel.General.MedCom;
using PrireRel.General.MedCom.XML.ClinicalEmail;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.MedCom.UI.Messages
{
    /// <summary>
    /// Function F80012, launched by the attachment picker (F80011) with the kind of attachment
    /// under "AttachmentType": a file, a link (URL) or a supplementary-mail note (the picker's Sup,
    /// sent as MEDCOM). It completes with the new MedComReference under "reference".
    /// </summary>
    public class MedComManageAttachmentUIP : BaseUIP
    {
        private MedComManageAttachmentControl ctrl;
        private MedComReference.ReferenceType attachmentType;

        public MedComManageAttachmentUIP()
        {
            FunctionID = "F80012";
            FunctionName = "Vedhæftning";
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        public override void startFunction(FunctionArguments args)
        {
            ctrl = new MedComManageAttachmentControl();
            MainControl = ctrl;
            // Requires a MedComReference.ReferenceType under AttachmentType; the unboxing cast
            // throws on any other value.
            attachmentType = (MedComReference.ReferenceType)args["AttachmentType"];

            ctrl.labelValue.Text = attachmentType == MedComReference.ReferenceType.FILE ? "Fil" : "Url";
            // Only the supplementary note (MEDCOM) hides the value row; a link or a file shows it.
            ctrl.labelValue.Visible = ctrl.textBoxValue.Visible = attachmentType != MedComReference.ReferenceType.MEDCOM;
            // A file path can't be typed, so it can come only from the browse dialog, which checks
            // it.
            ctrl.textBoxValue.ReadOnly = attachmentType == MedComReference.ReferenceType.FILE;
            ctrl.buttonBrowse.Visible = attachmentType == MedComReference.ReferenceType.FILE;

            ctrl.buttonBrowse.Click += new EventHandler(buttonBrowse_Click);
            ctrl.buttonOK.Click += new EventHandler(buttonOK_Click);
            ctrl.buttonCancel.Click += new EventHandler(buttonCancel_Click);
        }

        private void buttonBrowse_Click(object sender, EventArgs e)
        {
            using (OpenFileDialog dialog = new OpenFileDialog())
            {
                dialog.Filter = MedComUIHelper.AllowedAttachmentsFilter();
                // The path is taken only when the dialog is confirmed and the helper accepts the
                // file name; otherwise the box keeps its previous value.
                if (dialog.ShowDialog() == DialogResult.OK && MedComUIHelper.IsFileNameValidAsAttachment(dialog.FileName))
                {
                    ctrl.textBoxValue.Text = dialog.FileName;
                    // A typed description is kept; an empty one gets the file name, e.g.
                    // C:\docs\scan.pdf gives scan.pdf.
                    if (ctrl.textBoxDescription.Text.Length == 0)
                        ctrl.textBoxDescription.Text = Path.GetFileName(dialog.FileName);
                }
            }
        }

        private void buttonOK_Click(object sender, EventArgs e)
        {
            MedComReference reference;
            switch (attachmentType)
            {
                case MedComReference.ReferenceType.FILE:
                    // A missing file, or an empty path when nothing was browsed, returns without
                    // completing, so the form stays open and shows no message.
                    if (!File.Exists(ctrl.textBoxValue.Text))
                        return;
                    reference = new MedComReference(MedComReference.ReferenceType.FILE);
                    reference.BinFile = new FileInfo(ctrl.textBoxValue.Text);
                    ObjectExtensionCodeType extension;
                    // The extension without its dot is matched to the enum ignoring case, so
                    // ".PDF" gives pdf if the enum has it; an unknown one such as ".xyz" falls
                    // back to bin.
                    if (!Enum.TryParse(reference.BinFile.Extension.TrimStart('.'), true, out extension))
                        extension = ObjectExtensionCodeType.bin;
                    reference.BinExtension = extension;
                    reference.BinType = ObjectCodeType.Other;
                    break;
                case MedComReference.ReferenceType.URL:
                    // A blank link likewise leaves the form open; the stored URL is trimmed.
                    if (ctrl.textBoxValue.Text.Trim().Length == 0)
                        return;
                    reference = new MedComReference(MedComReference.ReferenceType.URL);
                    reference.Url = ctrl.textBoxValue.Text.Trim();
                    break;
                // Any kind other than FILE or URL, MEDCOM included, yields a SUP reference with no
                // value.
                default:
                    reference = new MedComReference(MedComReference.ReferenceType.SUP);
                    reference.Sup = true;
                    break;
            }
            reference.Description = ctrl.textBoxDescription.Text;

            FunctionCompleteEventArgs fcargs = new FunctionCompleteEventArgs();
            fcargs.CompletionStatus = enumFunctionCompletionStatus.Successful;
            fcargs.ReturnValues["reference"] = reference;
            OnFunctionCompletion(this, fcargs);
        }

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs fcargs = new FunctionCompleteEventArgs();
            fcargs.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            OnFunctionCompletion(this, fcargs);
        }
    }
}
