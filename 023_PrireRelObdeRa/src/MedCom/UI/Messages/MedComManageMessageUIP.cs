/*
 * Runs a form for writing, showing and answering MedCom messages about one person, whose CPR and
 * name appear in the two labels. startFunction picks a mode from its single argument: show an
 * existing message, write for a given person, write a reply prefilled from an earlier message, or
 * (with no argument) write after choosing a child by search. When a message is shown, the Add and
 * Remove buttons are rewired to open and save its attachments, which are fetched once into a
 * dictionary keyed by object identifier, and Save can become an Answer button that starts this
 * same function in reply mode. While writing, text and validator changes decide whether Save is
 * enabled, and the message type combo chooses between a clinical e-mail and a discharge letter,
 * which decides the sender class Save uses. Child search, receiver choice and adding attachments
 * run as other functions started through OnFunctionLaunchRequest, and each reports back through a
 * callback delegate.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.Xml.Serialization;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.General.MedCom;
using PrireRel.General.MedCom.XML.ClinicalEmail;
using PrireRel.Interfaces;
using PrireRel.MedCom.DL.BinaryLetter;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Delegates;
using PrireRel.ObdeRa.MedCom.BM;
using PrireRel.ObdeRa.MedCom.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Person.DL;
using Emessage = PrireRel.General.MedCom.XML.ClinicalEmail.Emessage;
using MedComAddressObject = PrireRel.ObdeRa.MedCom.DL.MedComAddressObject;
using Statics = PrireRel.Framework.Statics;

namespace PrireRel.ObdeRa.MedCom.UI.Messages
{
    /// <summary>
    /// Holds the control, the message being shown (if any), the person the message concerns and the
    /// cached attachments, all shared between the event handlers below.
    /// </summary>
    public class MedComManageMessageUIP : BaseUIP
    {
        /// <summary>
        /// The form this instance builds in startFunction and drives through all handlers.
        /// </summary>
        private MedComManageMessageControl ctrl;
        /// <summary>
        /// Set only when an existing message is passed in; while it is non-null,
        /// IsReadingExistingMessage is true and the content validation handlers are not attached.
        /// </summary>
        private MedComMessageObject medComMessageObject;
        /// <summary>
        /// The person the message concerns. IsAllContentValid refuses to enable Save while this is
        /// null, so in search mode a child must be picked first.
        /// </summary>
        private IPerson person;

        public MedComManageMessageUIP()
        {
            // buttonAnswer_Click starts a new instance under this same function ID to open the
            // reply form.
            this.FunctionID = "F80020";
            this.FunctionName = "MedCom besked";
        }

        public override void startFunction()
        {
            this.startFunction(null);
        }

        /// <summary>
        /// The form's mode depends on which argument key is present, and that mode decides which
        /// handlers are attached. The current user is loaded before the message type handler runs,
        /// because that handler may insert a signature built from the current user.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            ctrl = new MedComManageMessageControl();
            this.MainControl = ctrl;
            ctrl.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
            ctrl.buttonSave.Click += new System.EventHandler(this.buttonSave_Click);
            ctrl.buttonReceiver.Click += new System.EventHandler(this.buttonReceiver_Click);
            ctrl.buttonAdd.Click += new System.EventHandler(this.buttonAdd_Click);
            ctrl.buttonRemove.Click += new System.EventHandler(this.buttonRemove_Click);
            // Carbon copy stays disabled in every mode. Save starts disabled and is enabled only
            // by ValidateSaveOption, or directly in reply mode.
            ctrl.buttonCarbonCopy.Enabled = false;
            ctrl.textBoxCarbonCopy.Enabled = false;
            ctrl.buttonSearchChild.Enabled = true;
            ctrl.labelCprValue.Text = "";
            ctrl.labelNameValue.Text = "";
            ctrl.buttonSave.Enabled = false;
            // The order of these two items matters: FillGUI maps a routine priority to index 0 and
            // any other priority to index 1.
            ctrl.comboBoxPriority.Items.Add(CONST_PRIORITY_ROUTINE);
            ctrl.comboBoxPriority.Items.Add(CONST_PRIORITY_HIGH);
            ctrl.comboBoxPriority.SelectedIndex = 0;

            // Each ComboItem's Id becomes SelectedValue, and
            // comboBoxMessagetype_SelectedIndexChanged compares it with "XDIS01". The first item,
            // XDIS91, is selected by default.
            ctrl.comboBoxMessagetype.ValueMember = "Id";
            ctrl.comboBoxMessagetype.DisplayMember = "Text";
            ctrl.comboBoxMessagetype.DataSource =
                new List<object>
                {
                    new ComboItem<string, string>("XDIS91", MedComMessageType.GetNameFromType("XDIS91")),
                    new ComboItem<string, string>("XDIS01", MedComMessageType.GetNameFromType("XDIS01"))
                };

            // Accepts either null or exactly one of the three known keys. A non-null but empty
            // argument set also throws, because it has none of the keys; a set holding only
            // "IPerson" has Count 1 and passes.
            if (args != null
                && (args.Count > 1 || !args.Contains("IPerson") && !args.Contains("medComMessageObject")
                    && !args.Contains("ReplyToMedComMessage")))
            {
                throw new NotSupportedException(
                    "this uip only supports no args or either IPerson, medComMessageObject or ReplyToMedComMessage.");
            }


            // Showing an existing message. Only XDIS91 is filled in and locked for reading. For
            // XDIS32 and any other type the form stays blank, but medComMessageObject is still
            // set, so the form is still treated as showing an existing message.
            if (args != null && args.Contains("medComMessageObject") && args["medComMessageObject"] != null)
            {
                medComMessageObject = (MedComMessageObject) args["medComMessageObject"];
                switch (medComMessageObject.Type)
                {
                    case "XDIS32":
                        break;
                    case "XDIS91":
                        FillGUI(ctrl, medComMessageObject);
                        SetIncomingGUIMode();
                        break;
                }
            }
            else if (args != null && args.Contains("IPerson") && args["IPerson"] != null)
            {
                // Writing for a known person: the person is fixed, so the child search button is
                // disabled.
                person = ((IPerson) args["IPerson"]);

                ctrl.labelCprValue.Text = Formatter.MassageCPRString(person.PersonCpr);
                ctrl.labelNameValue.Text = person.PersonFirstName + " " + person.PersonLastName;
                ctrl.buttonSearchChild.Enabled = false;
            }
            else if (args != null && args.Contains("ReplyToMedComMessage") && args["ReplyToMedComMessage"] != null)
            {
                // Answer an existing messsage.
                MedComMessageObject replyToMessage = ((MedComMessageObject) args["ReplyToMedComMessage"]);
                // The reply's person is built from the CPR and name stored on the original
                // message, with Id set to -1, so that IsAllContentValid sees a non-null person.
                this.person = new ParentObject()
                {
                    Cpr = replyToMessage.Cpr,
                    FirstName = replyToMessage.FirstName,
                    LastName = replyToMessage.LastName,
                    Id = -1
                };

                FillGUIReply(ctrl, replyToMessage);

                // The receiver is fixed to the original sender by FillGUIReply, so receiver
                // selection is locked while attachments, subject, priority and text stay editable.
                // Save is enabled at once, without waiting for validation.
                ctrl.buttonReceiver.Enabled = false;
                ctrl.buttonAdd.Enabled = true;
                ctrl.buttonRemove.Enabled = true;
                ctrl.textBoxReciever.Enabled = false;
                ctrl.buttonSearchChild.Enabled = false;
                ctrl.comboBoxPriority.Enabled = true;
                ctrl.textBoxSubject.Enabled = true;
                ctrl.richTextEditorMain.ReadOnly = false;
                ctrl.buttonSave.Enabled = true;

                reply = true; // Set focus on richText control.
            }

            else
            {
                // With no argument, the child is chosen by search. Calling the reference handler
                // once sets the Remove button for the empty reference list, which disables it.
                ctrl.buttonSearchChild.Click += new EventHandler(this.buttonSearchChild_Click);
                ctrl.comboBoxReference.SelectedIndexChanged += new EventHandler(this.comboBoxReference_SelectedIndexChanged);
                this.comboBoxReference_SelectedIndexChanged(null, null);
            }

            // Focus is set in ctrl_Load because controls can only take focus once the form has
            // loaded.
            ctrl.Load += new EventHandler(this.ctrl_Load);

            // Writing modes (new message or reply) only: the handlers that recompute whether Save
            // is enabled are attached, and the message type becomes selectable.
            if (medComMessageObject == null)
            {
                ctrl.guiWatcherMain.ContentChanged += new EventHandler(guiWatcherMain_ContentChanged);
                ctrl.richTextEditorMain.TextChanged += new EventHandler(richTextEditorMain_TextChanged);

                ctrl.comboBoxMessagetype.Enabled = true;
                ctrl.comboBoxMessagetype.SelectedIndexChanged += new EventHandler(comboBoxMessagetype_SelectedIndexChanged);
            }

            currentUser = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(Statics.TMCUser.UserId.ToString());

            // Runs the message type handler once by hand, so that the date fields, subject,
            // priority and signature match the default selection before the user changes anything.
            comboBoxMessagetype_SelectedIndexChanged(null, new EventArgs());

            ctrl.Enabled = true;
        }

        /// <summary>
        /// Locks every editable field for reading. When the message has references, the Add and
        /// Remove buttons are switched to open and save the selected attachment. Removing a handler
        /// with a new delegate works because delegates compare equal when they share target and
        /// method.
        /// </summary>
        private void SetIncomingGUIMode()
        {
            ctrl.buttonCarbonCopy.Enabled = false;
            ctrl.buttonReceiver.Enabled = false;
            ctrl.textBoxCarbonCopy.ReadOnly = true;
            ctrl.textBoxReciever.Enabled = false;
            ctrl.buttonSearchChild.Enabled = false;
            ctrl.comboBoxPriority.Enabled = false;
            ctrl.textBoxSubject.Enabled = false;
            ctrl.comboBoxMessagetype.Enabled = false;

            // FillGUI has already filled comboBoxReference, so its count tells whether there is
            // anything to open or save.
            if (ctrl.comboBoxReference.Items.Count > 0)
            {
                ctrl.buttonAdd.Enabled = true;
                ctrl.buttonAdd.Text = CONST_OPEN_ATTACHMNT_LABEL;
                ctrl.buttonAdd.Click -= new EventHandler(buttonAdd_Click);
                ctrl.buttonAdd.Click += new EventHandler(buttonOpenAttachment_Click);

                ctrl.buttonRemove.Enabled = true;
                ctrl.buttonRemove.Text = CONST_SAVE_ATTACHMNT_LABEL;
                ctrl.buttonRemove.Click -= new EventHandler(buttonRemove_Click);
                ctrl.buttonRemove.Click += new EventHandler(buttonSaveAttachment_Click);
            }
            else
            {
                ctrl.buttonAdd.Enabled = false;
                ctrl.buttonRemove.Enabled = false;
            }

            // Change the status of the message to Read
            if (medComMessageObject.Status == MedComMessageObject.StatusValues.Unread)
            {
                medComMessageObject.Status = MedComMessageObject.StatusValues.Read;
                DataManagerFactory.MedComMessageDataManager.Update(medComMessageObject);
            }
            ctrl.richTextEditorMain.ReadOnly = true;

            // When the helper says a reply is supported, Save is rewired to buttonAnswer_Click and
            // relabelled, so it opens a reply form instead of sending.
            if (MedComHelper.MessageSupportReply(medComMessageObject))
            {
                ctrl.buttonSave.Click -= new EventHandler(this.buttonSave_Click);
                ctrl.buttonSave.Click += new EventHandler(this.buttonAnswer_Click);
                ctrl.buttonSave.Enabled = true;
                ctrl.buttonSave.Text = CONST_ANSWER_LABEL;
            }

        }

        /// <summary>
        /// Toggles between a clinical message and a discharge letter ("XDIS01"). A discharge letter
        /// shows the admission and discharge date fields and fills the discharge date with today in
        /// CONST_DATE_FORMAT; otherwise the discharge date is cleared. The validator allows a blank
        /// discharge date only when the message is not a discharge letter.
        /// </summary>
        private void comboBoxMessagetype_SelectedIndexChanged(object sender, EventArgs e)
        {
            isDischargeLetter = ctrl.comboBoxMessagetype.SelectedValue.Equals("XDIS01");
            ctrl.labelAdmissionDate.Visible = isDischargeLetter;
            ctrl.labelDischargeDate.Visible = isDischargeLetter;
            ctrl.maskedTextBoxAdmissionDate.Enabled = isDischargeLetter;
            ctrl.maskedTextBoxDischargeDate.Enabled = isDischargeLetter;
            ctrl.maskedTextBoxAdmissionDate.Visible = isDischargeLetter;
            ctrl.maskedTextBoxDischargeDate.Visible = isDischargeLetter;

            if (isDischargeLetter)
            {
                ctrl.maskedTextBoxDischargeDate.Text = DateTime.Today.ToString(CONST_DATE_FORMAT);
            }
            else
            {
                ctrl.maskedTextBoxDischargeDate.Clear();
            }

            // The signature is inserted only when composing and the editor is empty, so a reply
            // body filled by FillGUIReply, or text already typed, is never overwritten when the
            // type changes.
            if (!IsReadingExistingMessage() && ctrl.richTextEditorMain.Text.Length < 1)
            {
                ctrl.richTextEditorMain.Text = this.GetSignature();
            }


            // Disable or enable subject and priority corresponding to messagetype
            // Significance, only enable subject for clinical messages.
            ctrl.textBoxSubject.Enabled = !(isDischargeLetter || IsReadingExistingMessage());

            // Like the subject, priority stays editable only for a clinical message that is being
            // written.
            ctrl.comboBoxPriority.Enabled = !(isDischargeLetter || IsReadingExistingMessage());


            ctrl.guiValidatorMain.SetIsBlankAllowed(ctrl.maskedTextBoxDischargeDate, !isDischargeLetter);
        }

        private bool IsReadingExistingMessage()
        {
            return medComMessageObject != null;
        }


        /// <summary>
        /// Returns an empty string when no current user was found. Otherwise it returns two blank
        /// lines, the user's name, a fixed line of text and, if the user has a phone number, a
        /// "Tlf:" line.
        /// </summary>
        private string GetSignature()
        {
            string signatureString = "";

            if (currentUser != null)
            {
                signatureString = Environment.NewLine + Environment.NewLine + currentUser.Name + Environment.NewLine;
                signatureString += "Sundhedsplejen";
                if (!String.IsNullOrEmpty(currentUser.Phone))
                {
                    signatureString = signatureString + Environment.NewLine +
                                      "Tlf: " + currentUser.Phone;
                }
            }

            return signatureString;
        }


        private void richTextEditorMain_TextChanged(object sender, EventArgs e)
        {
            ValidateSaveOption();
        }

        /// <summary>
        /// Shared by the text editor and GUI watcher handlers and by the child search callback, so
        /// every change recomputes whether Save is enabled.
        /// </summary>
        private void ValidateSaveOption()
        {
            ctrl.buttonSave.Enabled = IsAllContentValid();
        }

        /// <summary>
        /// The checks run in order and stop at the first failure. The length check runs first on
        /// every call, so its error marker is refreshed even when a later check fails.
        /// </summary>
        private bool IsAllContentValid()
        {
            if (!IsRichTextLengthValid())
                return false;
            if (!ctrl.guiValidatorMain.IsValid(false, false))
                return false;
            if (person == null)
                return false;
            return true;
        }

        /// <summary>
        /// Measures the text produced by parsing the editor's RTF, not the raw RTF, and compares it
        /// with CONST_MAX_LENGTH_MEDCOM_XDIS91_TEXT. With the limit of 3150, a parsed length of
        /// 3150 passes and 3151 sets the error marker and fails. Empty RTF counts as length 0 and
        /// clears the marker.
        /// </summary>
        private bool IsRichTextLengthValid()
        {

            String rtfString = ctrl.richTextEditorMain.Rtf;
            int msgLength = 0; 

            if (!String.IsNullOrEmpty(rtfString))
            {  
                msgLength = new RichTextXmlConverter().ParseRichText(rtfString, false).Length;
            }
            bool lengthOk = msgLength <= CONST_MAX_LENGTH_MEDCOM_XDIS91_TEXT;
            if (msgLength > CONST_MAX_LENGTH_MEDCOM_XDIS91_TEXT)
            {
                ctrl.errorProvider1.SetError(ctrl.labelTextEditorStatus,
                            string.Format("Teksten er for lang. Max ca {0} tegn i en besked.", CONST_MAX_LENGTH_MEDCOM_XDIS91_TEXT));
            }
            else
            {
                ctrl.errorProvider1.SetError(ctrl.labelTextEditorStatus, "");
            }
            return lengthOk;

        }

        /// <summary>
        /// Writes the cached bytes of the selected attachment to a file the user picks. The dialog
        /// starts in the user's personal folder with the sanitised description as the file name.
        /// </summary>
        private void buttonSaveAttachment_Click(object sender, EventArgs e)
        {
            MedComReference selectedReference = ctrl.comboBoxReference.SelectedItem as MedComReference;
            if (AttachmentExists(selectedReference))
            {
                SaveFileDialog sfd = new SaveFileDialog();
                sfd.FileName = GetAttachmentFileName(selectedReference);
                sfd.InitialDirectory = Environment.GetFolderPath(
                                              Environment.SpecialFolder.Personal,
                                              Environment.SpecialFolderOption.None);
                if (sfd.ShowDialog() == DialogResult.OK)
                {
                    FileInfo f = new FileInfo(sfd.FileName);
                    // FileMode.Create replaces any existing file at the chosen path.
                    using (FileStream outStream = f.Open(FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite))
                    {
                        byte[] attachmentReferenceData = attachments[selectedReference.ObjectIdentifier];
                        outStream.Write(attachmentReferenceData, 0, attachmentReferenceData.Length);
                    }
                }
            }
        }

        private void buttonOpenAttachment_Click(object sender, EventArgs e)
        {
            MedComReference selectedReference = ctrl.comboBoxReference.SelectedItem as MedComReference;
            if (AttachmentExists(selectedReference))
            {
                // A received program is not started; it can still be saved with "Gem fil".
                if (new[] { ".exe", ".com" }.Contains(Path.GetExtension(GetAttachmentFileName(selectedReference)), StringComparer.OrdinalIgnoreCase))
                    return;
                byte[] attachmentReferenceData = attachments[selectedReference.ObjectIdentifier];
                NemSMSHelper helper = new NemSMSHelper();
                // The bytes are written to a temporary file under the sanitised name, and the
                // shell opens it with the program associated with its extension.
                string openAttachmentPath = FileHelper.SaveToTempFile(attachmentReferenceData,
                    GetAttachmentFileName(selectedReference));
                Process.Start(openAttachmentPath);
            }
        }

        /// <summary>
        /// Turns a reference description into a usable file name. Each character the platform
        /// rejects in file names becomes '_', then surrounding whitespace and trailing dots are
        /// removed. For example, on Windows "a/b." becomes "a_b". A null or emptied description
        /// falls back to the object identifier in "N" format (32 hex digits, no hyphens).
        /// </summary>
        private static string GetAttachmentFileName(MedComReference reference)
        {
            string name = reference.Description ?? "";
            foreach (char invalidChar in Path.GetInvalidFileNameChars())
                name = name.Replace(invalidChar, '_');
            name = name.Trim().TrimEnd('.');
            if (name.Length == 0)
                name = reference.ObjectIdentifier.ToString("N");
            return name;
        }

        /// <summary>
        /// Only binary file references can have data. The attachment cache is filled on the first
        /// call and then reused, so a missing identifier is not fetched again later. Each miss
        /// shows a warning and returns false.
        /// </summary>
        private bool AttachmentExists(MedComReference reference)
        {
            if (reference == null
                || reference.Type != MedComReference.ReferenceType.BinFile)
                return false;
            if (attachments == null)
                FetchAllAttachments();
            if (attachments.ContainsKey(reference.ObjectIdentifier))
                return true;
            MessageBox.Show(
                "Den vedhæftede fil kunne ikke findes.\nPrøv igen senere eller kontakt en systemadministrator.",
                "Advarsel", MessageBoxButtons.OK);
            return false;
        }

        /// <summary>
        /// Builds the cache from every binary reference in the combo box, not only the selected
        /// one. Their GUIDs are passed in "N" format to the data manager, and each returned body is
        /// deserialised as a binary letter. The identifier and base64 data of each object in its
        /// first letter are added to the cache. If the data manager returns null, the cache stays
        /// empty, so every lookup then shows the warning.
        /// </summary>
        private void FetchAllAttachments()
        {
            attachments = new Dictionary<Guid, Byte[]>();

            // Fetch all binaries in current selected message that are attachments
            String[] allAttachmentIds = ctrl.comboBoxReference.Items.OfType<MedComReference>().Where(
                r => r.Type == MedComReference.ReferenceType.BinFile).Select(
                    r => r.ObjectIdentifier).Select(i => i.ToString("N")).ToArray();

            List<MedComMessageBodyObject> attachmentMessageBodies =
                DataManagerFactory.MedComMessageDataManager.FindBinaryAttachmentMessageBodies(allAttachmentIds);

            // Parse xml in message body and find all attachments (objects)
            if (attachmentMessageBodies != null)
            {
                XmlSerializer xmlSerializer = new XmlSerializer(typeof (PrireRel.MedCom.DL.BinaryLetter.Emessage));
                foreach (MedComMessageBodyObject attachmentMessageBody in attachmentMessageBodies)
                {
                    using (StringReader reader = new StringReader(attachmentMessageBody.MessageBody))
                    {
                        PrireRel.MedCom.DL.BinaryLetter.Emessage mail = (PrireRel.MedCom.DL.BinaryLetter.Emessage) xmlSerializer.Deserialize(reader);
                        foreach (
                            BinaryLetterTypeBinaryObject attachmentObject in mail.BinaryLetter[0].BinaryObject)
                        {
                            Guid attachmentId = Guid.Parse(attachmentObject.ObjectIdentifier);
                            Byte[] attachmentData = Convert.FromBase64String(attachmentObject.Object_Base64Encoded);
                            // Dictionary.Add throws if two objects carry the same identifier.
                            attachments.Add(attachmentId, attachmentData);
                        }
                    }
                }

            }
        }


        private void guiWatcherMain_ContentChanged(object sender, EventArgs e)
        {
            ValidateSaveOption();
        }

        /// <summary>
        /// Remove is usable only while at least one reference is listed. This is called by hand
        /// after removals and on start-up, as well as on selection change.
        /// </summary>
        private void comboBoxReference_SelectedIndexChanged(object sender, EventArgs e)
        {
            ctrl.buttonRemove.Enabled = ctrl.comboBoxReference.Items.Count > 0;
        }
        private void buttonSearchChild_Click(object sender, EventArgs e)
        {
            // Starts the child search function; its result arrives in findChildReturnDelegate.
            LaunchFunctionEventAgrs launchArgs = new LaunchFunctionEventAgrs("F1500", new UIPCallBackDelegate(findChildReturnDelegate), null);
            OnFunctionLaunchRequest(this, launchArgs);
        }

        /// <summary>
        /// Only a successful search changes anything: the first object of the returned
        /// "childObjects" array becomes the person, the labels are filled, and Save is re-evaluated
        /// now that a person is set.
        /// </summary>
        private void findChildReturnDelegate(FunctionCompleteEventArgs fcea)
        {
            if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                object[] objs = (object[])fcea.ReturnValues["childObjects"];
                person = (IPerson)objs[0];
                FillChildInfo(ctrl, person);
                ValidateSaveOption();
            }
        }


        /// <summary>
        /// When an existing message is shown, focus goes to Cancel; otherwise it goes to the
        /// receiver button. In reply mode the flag moves focus to the text editor instead and is
        /// then cleared.
        /// </summary>
        private void ctrl_Load(object sender, EventArgs e)
        {
            if (medComMessageObject != null)
                ctrl.buttonCancel.Select();
            else
                ctrl.buttonReceiver.Select();

            // Reading a message with possibility to write a reply.
            // Set focus on richText.
            if (reply)
            {
                reply = false;
                ctrl.richTextEditorMain.Select();
            }
             
        }

        private void buttonReceiver_Click(object sender, EventArgs e)
        {
            // Starts receiver selection; the chosen addresses come back in
            // selectRecieversReturnDelegate.
            LaunchFunctionEventAgrs launchArgs = new LaunchFunctionEventAgrs("F80030", new UIPCallBackDelegate(selectRecieversReturnDelegate));
            launchArgs.title = "Vælg person(er)";
            OnFunctionLaunchRequest(this, launchArgs);
        }

        /// <summary>
        /// Prefills a reply: the receiver is the original sender's EAN, the subject gets the "SV: "
        /// prefix, and the body starts with a quoted header naming sender, sent time, receiver and
        /// subject, followed by the original clinical text. The header is first turned into RTF by
        /// MedComHelper, then joined to the original text and passed through the converter as one
        /// string. The priority is not copied.
        /// </summary>
        public static void FillGUIReply(MedComManageMessageControl messageEditor, MedComMessageObject replyToMessage)
        {
            //set receiver
            messageEditor.textBoxReciever.Text = replyToMessage.SenderEANIdentifier;
            //CPR
            messageEditor.labelCprValue.Text = Formatter.MassageCPRString(replyToMessage.Cpr);
            //set Name
            messageEditor.labelNameValue.Text = replyToMessage.FirstName + " " + replyToMessage.LastName;

            // Set subject but keep in mind the only reply to xdis91, as this is the format in MedCom.
            messageEditor.textBoxSubject.Text = String.Format(CONST_OUTLOOK_ANSWER_SUBJECT_PREFIX, replyToMessage.Subject);

            // RTF message body
            RichTextXmlConverter converter = new RichTextXmlConverter();
            Emessage replyToMessageBody =
                MedComHelper.GetMedComMessageBody<Emessage>(replyToMessage.MessageId);
            StringBuilder responseMessageRtf = new StringBuilder();
            responseMessageRtf.Append(Environment.NewLine);
            responseMessageRtf.Append(Environment.NewLine);
            responseMessageRtf.Append(CONST_OUTLOOK_ANSWER_BODY_PREFIX_1);
            responseMessageRtf.Append(Environment.NewLine);
            // When the EAN cannot be resolved to a name, the given fallback text is shown,
            // followed by the EAN in brackets.
            string fromName = MedComHelper.ResolveNameFromEAN(replyToMessage.SenderEANIdentifier, "Ukendt afsender");
            responseMessageRtf.Append(string.Format(CONST_OUTLOOK_ANSWER_BODY_PREFIX_2, fromName,
                replyToMessage.SenderEANIdentifier));
            responseMessageRtf.Append(Environment.NewLine);
            // Some messages (discharge) does not have a sent date specified.
            if (replyToMessage.Sent != null)
            {
                responseMessageRtf.Append(string.Format(CONST_OUTLOOK_ANSWER_BODY_PREFIX_3,
                    replyToMessage.Sent.Value.ToString(CONST_OUTLOOK_ANSWER_BODY_PREFIX_3_FORMAT)));
                responseMessageRtf.Append(Environment.NewLine);
            }
            string toName = MedComHelper.ResolveNameFromEAN(replyToMessage.ReceiverEANIdentifier, "Ukendt modtager");
            responseMessageRtf.Append(string.Format(CONST_OUTLOOK_ANSWER_BODY_PREFIX_4, toName,
                replyToMessage.ReceiverEANIdentifier));
            responseMessageRtf.Append(Environment.NewLine);
            responseMessageRtf.Append(string.Format(CONST_OUTLOOK_ANSWER_BODY_PREFIX_5,
                replyToMessage.Subject));
            responseMessageRtf.Append(Environment.NewLine);
            responseMessageRtf.Append(Environment.NewLine);
            // Without clinical information in the original body, only the quoted header is set.
            if (replyToMessageBody.ClinicalEmail[0].ClinicalInformation != null)
            {
                //set RTF
                messageEditor.richTextEditorMain.Rtf =
                    converter.ConvertToRTF(MedComHelper.ConvertToRtf(responseMessageRtf.ToString()) +
                        replyToMessageBody.ClinicalEmail[0].ClinicalInformation[0].Text01);
            }
            else
            {
                messageEditor.richTextEditorMain.Rtf =
                    converter.ConvertToRTF(MedComHelper.ConvertToRtf(responseMessageRtf.ToString()));
            }

            // Only XDIS32 changes the subject, by adding a fixed suffix after the "SV:" subject.
            switch (replyToMessage.Type)
            {
                case "XDIS32":
                    messageEditor.textBoxSubject.Text += " vedr. fødselsanmeldelse";
                    break;
            }
            //fill out priority skippet, der var ingen af den orginale besked....
        }

        /// <summary>
        /// Fills the form from a stored clinical e-mail: receiver, references, body text, priority
        /// and subject when present, and CPR and name. The body is fetched by message ID; when it
        /// is null, only the receiver, CPR and name are filled.
        /// </summary>
        public static void FillGUI(MedComManageMessageControl medComManageMessageControl, MedComMessageObject medComMessageObject)
        {
            medComManageMessageControl.textBoxReciever.Text = medComMessageObject.ReceiverEANIdentifier;
            RichTextXmlConverter converter = new RichTextXmlConverter();
            Emessage mail =
                MedComHelper.GetMedComMessageBody<Emessage>(medComMessageObject.MessageId);
            if (mail != null)
            {
                if (mail.ClinicalEmail[0].Reference != null)
                {
                    foreach (PrireRel.General.MedCom.XML.ClinicalEmail.Reference reference in mail.ClinicalEmail[0].Reference)
                    {
                        MedComReference r = null;
                        // The reference kind is chosen by the runtime type of Item: a bool is a
                        // supplementary e-mail flag, a string is a URL, and a ReferenceBIN is a
                        // binary file with extension, GUID and sanitised file name.
                        if (reference.Item is bool)
                        {
                            r = new MedComReference(MedComReference.ReferenceType.SupEmail);
                            r.Sup = (bool)reference.Item;
                        }
                        else if (reference.Item is string)
                        {
                            r = new MedComReference(MedComReference.ReferenceType.Url);
                            r.Url = (string)reference.Item;
                        }
                        else if (reference.Item is ReferenceBIN)
                        {
                            r = new MedComReference(MedComReference.ReferenceType.BinFile);
                            r.Description = reference.RefDescription;
                            ReferenceBIN binReference = (ReferenceBIN)reference.Item;
                            r.BinExtension = binReference.ObjectExtensionCode;

                            r.ObjectIdentifier = Guid.Parse(binReference.ObjectIdentifier);
                            // The FileInfo is built from the file name alone, so it points into
                            // the current directory and is not read here.
                            r.BinFile = new FileInfo(GetAttachmentFileName(r));
                        }
                        r.Description = reference.RefDescription;
                        medComManageMessageControl.comboBoxReference.Items.Add(r);
                    }
                }
                // Selecting the first reference gives the open and save buttons a target straight
                // away.
                if (medComManageMessageControl.comboBoxReference.Items.Count > 0)
                {
                    medComManageMessageControl.comboBoxReference.SelectedIndex = 0;
                }

                if (mail.ClinicalEmail[0].ClinicalInformation != null)
                {
                    medComManageMessageControl.richTextEditorMain.Rtf =
                        converter.ConvertToRTF(mail.ClinicalEmail[0].ClinicalInformation[0].Text01);
                }
                medComManageMessageControl.richTextEditorMain.Update();
            }

            log.Debug("Setting priority and subject if present..");
            if (mail != null)
            {
                if (mail.ClinicalEmail != null)
                {
                    if (mail.ClinicalEmail.Length > 0)
                    {
                        if (mail.ClinicalEmail[0].AdditionalInformation != null)
                        {
                            // Routine maps to index 0 and every other priority to index 1, which
                            // depends on the item order set in startFunction. When no priority is
                            // specified, the combo keeps its current selection.
                            if (mail.ClinicalEmail[0].AdditionalInformation.PrioritySpecified)
                                medComManageMessageControl.comboBoxPriority.SelectedIndex =
                                    mail.ClinicalEmail[0].AdditionalInformation.Priority ==
                                    ClinicalEmailTypeAdditionalInformationPriority.Routine
                                        ? 0
                                        : 1;
                            else
                                log.Debug(
                                    "Priority not set in gui because mail.ClinicalEmail[0].AdditionalInformation.PrioritySpecified was false");

                            if (mail.ClinicalEmail[0].AdditionalInformation.Subject != null)
                                medComManageMessageControl.textBoxSubject.Text =
                                    mail.ClinicalEmail[0].AdditionalInformation.Subject;
                            else
                                log.Debug(
                                    "Subject not set in gui because mail.ClinicalEmail[0].AdditionalInformation.Subject was null");
                        }
                        else
                        {
                            log.Debug(
                                "Priority and subject not set in gui because mail.ClinicalEmail[0].AdditionalInformation was null");
                        }
                    }
                    else
                    {
                        log.Debug(
                            "Priority and subject not set in gui because mail.ClinicalEmail.Length = 0");
                    }
                }
                else
                {
                    log.Debug(
                        "Priority and subject not set in gui because mail.ClinicalEmail was null");
                }
            }
            else
            {
                log.Debug(
                    "Priority and subject not set in gui because mail was null");
            }


            //fill out cpr & name
            medComManageMessageControl.labelCprValue.Text = Formatter.MassageCPRString(medComMessageObject.Cpr);
            medComManageMessageControl.labelNameValue.Text = medComMessageObject.FirstName + " " +
                                                             medComMessageObject.LastName;



        }

        /// <summary>
        /// Shows the CPR, passed through Formatter.MassageCPRString, and the first and last name of
        /// the chosen person.
        /// </summary>
        private static void FillChildInfo(MedComManageMessageControl medComManageMessageControl, IPerson person)
        {
            //fill out cpr & name
            medComManageMessageControl.labelCprValue.Text = Formatter.MassageCPRString(person.PersonCpr);
            medComManageMessageControl.labelNameValue.Text = person.PersonFirstName + " " + person.PersonLastName;
        }


        /// <summary>
        /// Joins the EAN identifiers of all chosen addresses with commas, for example two addresses
        /// "A" and "B" give "A,B", and replaces the receiver text. An empty selection leaves the
        /// receiver blank, and a cancelled selection leaves it unchanged.
        /// </summary>
        private void selectRecieversReturnDelegate(FunctionCompleteEventArgs fcea)
        {
            if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                IEnumerable<MedComAddressObject> medComAddressObjects =
                    (IEnumerable<MedComAddressObject>)fcea.ReturnValues["medComAddressObjects"];
                var eanIdentifiers = "";
                foreach (MedComAddressObject mao in medComAddressObjects)
                {
                    if (eanIdentifiers.Length > 0)
                        eanIdentifiers += ",";
                    eanIdentifiers += mao.EANIdentifier;
                }
                ctrl.textBoxReciever.Text = eanIdentifiers;

            }
        }

        /// <summary>
        /// Opens a reply by starting this same function ID with the current message under
        /// "ReplyToMedComMessage", the key startFunction expects. This form then completes as
        /// Canceled so that it closes.
        /// </summary>
        private void buttonAnswer_Click(object sender, EventArgs e)
        {

            // Save as reply to the original message includes switching the recieving EAN numbers
            // Keeping the same attachments form the original message.
            LaunchFunctionEventAgrs launchArgs = new LaunchFunctionEventAgrs("F80020");
            launchArgs.title = "Svar";
            launchArgs.FuncArgs["ReplyToMedComMessage"] = this.medComMessageObject;
            OnFunctionLaunchRequest(this, launchArgs);

            FunctionCompleteEventArgs fcargs = new FunctionCompleteEventArgs();
            fcargs.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            OnFunctionCompletion(this, fcargs);
        }

        /// <summary>
        /// The sender class follows isDischargeLetter as last set by the message type handler. Each
        /// sender gets the control and the person. Nothing is sent while the receiver text is
        /// empty, and the function completes as Successful after either branch.
        /// </summary>
        private void buttonSave_Click(object sender, EventArgs e)
        {
            if (this.ctrl.textBoxReciever.Text != null && !this.ctrl.textBoxReciever.Text.Equals(""))
            {
                if (isDischargeLetter)
                {
                    MedcomDischargeLetterSender dischargeLetterSender = new MedcomDischargeLetterSender(ctrl, person);
                    dischargeLetterSender.SendMessage();
                }
                else
                {
                    MedcomClinicalEmailSender clinicalEmailSender = new MedcomClinicalEmailSender(ctrl, person);
                    clinicalEmailSender.SendMessage();
                }
            }

            FunctionCompleteEventArgs fcargs = new FunctionCompleteEventArgs();
            fcargs.CompletionStatus = enumFunctionCompletionStatus.Successful;
            OnFunctionCompletion(this, fcargs);
        }

        /// <summary>
        /// Ends the function without sending or saving anything.
        /// </summary>
        private void buttonCancel_Click(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs fcargs = new FunctionCompleteEventArgs();
            fcargs.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            OnFunctionCompletion(this, fcargs);
        }

        /// <summary>
        /// Removes the selected reference and refreshes both buttons. Add is re-enabled once the
        /// count falls back to CONST_MAX_ATTACHMENTS or below.
        /// </summary>
        private void buttonRemove_Click(object sender, EventArgs e)
        {
            this.ctrl.comboBoxReference.Items.Remove(this.ctrl.comboBoxReference.SelectedItem);
            this.comboBoxReference_SelectedIndexChanged(null, null);
            ctrl.buttonAdd.Enabled = ctrl.comboBoxReference.Items.Count <= CONST_MAX_ATTACHMENTS;
        }

        /// <summary>
        /// Starts the attachment function with the current person under "PersonObject", which may
        /// still be null in search mode. The new reference comes back in F80011_Response.
        /// </summary>
        private void buttonAdd_Click(object sender, EventArgs e)
        {
            FunctionArguments args = new FunctionArguments();
            args["PersonObject"] = this.person;

            LaunchFunctionEventAgrs launchArgs = new LaunchFunctionEventAgrs("F80011", new UIPCallBackDelegate(F80011_Response), args);

            launchArgs.title = "Tilføj vedhæftning";
            OnFunctionLaunchRequest(this, launchArgs);
        }

        /// <summary>
        /// Appends a returned reference and selects it. Add stays enabled while the count is at
        /// most CONST_MAX_ATTACHMENTS: with the value 10, adding a tenth keeps it enabled and an
        /// eleventh disables it.
        /// </summary>
        void F80011_Response(FunctionCompleteEventArgs fcargs)
        {
            if (fcargs != null && fcargs.CompletionStatus == enumFunctionCompletionStatus.Successful
                && fcargs.ReturnValues.Contains("reference") && fcargs.ReturnValues["reference"] != null)
            {
                this.ctrl.comboBoxReference.Items.Add(fcargs.ReturnValues["reference"]);
                this.ctrl.comboBoxReference.SelectedIndex = this.ctrl.comboBoxReference.Items.Count - 1;
                ctrl.buttonAdd.Enabled = ctrl.comboBoxReference.Items.Count <= CONST_MAX_ATTACHMENTS;
            }
        }

        /// <summary>
        /// Day-month-year with dashes, used for the default discharge date.
        /// </summary>
        internal const string CONST_DATE_FORMAT = "dd-MM-yyyy";
        /// <summary>
        /// The priority texts are internal so other classes can read them, and their order in the
        /// combo fixes the index used by FillGUI.
        /// </summary>
        internal const string CONST_PRIORITY_ROUTINE = "Rutine";
        internal const string CONST_PRIORITY_HIGH = "Høj prioritet";
        /// <summary>
        /// The '&amp;' marks the following letter as the button's keyboard shortcut.
        /// </summary>
        private const string CONST_ANSWER_LABEL = "&Besvar";
        private const string CONST_OPEN_ATTACHMNT_LABEL = "&Åbn fil";
        private const string CONST_SAVE_ATTACHMNT_LABEL = "&Gem fil";
        /// <summary>
        /// Format string for a reply's subject; {0} is the original subject.
        /// </summary>
        private const string CONST_OUTLOOK_ANSWER_SUBJECT_PREFIX = "SV: {0}";
        private const string CONST_OUTLOOK_ANSWER_BODY_PREFIX_1 = "-----Oprindelig meddelelse-----";
        private const string CONST_OUTLOOK_ANSWER_BODY_PREFIX_2 = "Fra: {0} [{1}]";
        private const string CONST_OUTLOOK_ANSWER_BODY_PREFIX_3 = "Sendt: {0}";
        /// <summary>
        /// Custom format for the original sent time in a reply: day, full month name, year, and
        /// 24-hour time.
        /// </summary>
        private const string CONST_OUTLOOK_ANSWER_BODY_PREFIX_3_FORMAT = "d. MMMM yyyy HH:mm";
        private const string CONST_OUTLOOK_ANSWER_BODY_PREFIX_4 = "Til: {0} [{1}]";
        private const string CONST_OUTLOOK_ANSWER_BODY_PREFIX_5 = "Emne: {0}";

        /// <summary>
        /// Limit for the parsed text length checked in IsRichTextLengthValid.
        /// </summary>
        private const Int32 CONST_MAX_LENGTH_MEDCOM_XDIS91_TEXT = 3150;

        /// <summary>
        /// Upper bound used when deciding whether Add stays enabled after a reference is added or
        /// removed.
        /// </summary>
        private const Int32 CONST_MAX_ATTACHMENTS = 10;

        // Logging.
        private static readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType);

        // Indication av reply som kommer på skärmen. setFocus på richText i stället för knapp
        private bool reply;

        /// <summary>
        /// Recomputed each time the message type changes; buttonSave_Click reads it to choose the
        /// sender.
        /// </summary>
        private bool isDischargeLetter;

        /// <summary>
        /// Null until AttachmentExists first needs it; then it maps each attachment's GUID to its
        /// decoded bytes for this instance's lifetime.
        /// </summary>
        private Dictionary<Guid, Byte[]> attachments;

        /// <summary>
        /// Loaded in startFunction from the logged-in user's ID; GetSignature treats null as "no
        /// signature".
        /// </summary>
        private PersonObject currentUser;


    }
}
