/*
 * Turns the composed message into one stored MedCom message per receiver. SendMessage splits the
 * receiver box and looks each EAN up in the address book, and the subclass builds the typed
 * contents. When there are references, a binary letter with the files is stored first, and then
 * the subclass names them in the message. The contents are serialized to UTF-8 XML, passed through
 * the subclass hook and stored by SaveMessage, which also takes the priority from the control and
 * the patient data from the person.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Serialization;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.General.MedCom;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Data;
using BinaryLetter = PrireRel.MedCom.DL.BinaryLetter;
using MedComAddressObject = PrireRel.ObdeRa.MedCom.DL.MedComAddressObject;

namespace PrireRel.ObdeRa.MedCom.UI.Messages
{
    /// <summary>
    /// Sends the message composed in a MedComManageMessageControl, one message per receiver EAN in
    /// the receiver box: the subclass builds the MedCom XML of type T, the message is created on
    /// the server and its serialized body saved with it. File attachments travel in a binary
    /// letter of their own, whose object identifiers the message's references name.
    /// </summary>
    public abstract class MedcomMessageSender<T> where T : class
    {
        /// <summary>
        /// Placeholder for the envelope, letter and sender identifiers, which the server fills in
        /// when it sends the message.
        /// </summary>
        protected const string OVERWRITTEN = "OVERWRITTEN";

        /// <summary>
        /// Read at send time: the receivers, subject, priority and reference list all come from it,
        /// so its contents when SendMessage runs decide what is sent.
        /// </summary>
        protected readonly MedComManageMessageControl ctrl;
        protected readonly IPerson person;
        protected readonly RichTextXmlConverter converter = new RichTextXmlConverter();

        protected MedcomMessageSender(MedComManageMessageControl control, IPerson per)
        {
            ctrl = control;
            person = per;
        }

        protected abstract string StatisticalCode { get; }

        protected abstract T CreateMedcomMessageContents(MedComAddressObject receiver);

        protected abstract void AttachReferences(T message, IEnumerable<MedComReference> medComReferences);

        /// <summary>
        /// Hook for subclasses to change the serialized XML text before it is stored; the base
        /// returns it unchanged.
        /// </summary>
        protected virtual string ApplyFixAfterXmlSerialization(string xml)
        {
            return xml;
        }

        /// <summary>
        /// Throws ApplicationException when a receiver EAN is not in the address book; the messages
        /// to the receivers before it are sent by then.
        /// </summary>
        public void SendMessage()
        {
            // Only items that are MedComReference objects are taken, and the same list objects
            // serve every receiver.
            List<MedComReference> references = ctrl.comboBoxReference.Items.OfType<MedComReference>().ToList();
            // Receivers are comma separated and trimmed; e.g. "111, ,222," looks up 111 and 222
            // and skips the blank entries.
            foreach (string eanIdentifier in ctrl.textBoxReciever.Text.Split(','))
            {
                if (eanIdentifier.Trim().Length == 0)
                    continue;
                MedComAddressObject receiver = FindReceiver(eanIdentifier.Trim());
                if (receiver == null)
                    throw new ApplicationException("Modtageren med EAN " + eanIdentifier.Trim() + " findes ikke i adressebogen.");

                T message = CreateMedcomMessageContents(receiver);
                // SendAttachments must run first, because it assigns the object identifiers that
                // AttachReferences writes into the message. Each receiver gets the files again in
                // a letter of its own.
                if (references.Count > 0)
                {
                    SendAttachments(receiver, references);
                    AttachReferences(message, references);
                }
                string xml = ApplyFixAfterXmlSerialization(Serialize(message));
                SaveMessage(StatisticalCode, receiver, ctrl.textBoxSubject.Text, xml);
            }
        }

        private static MedComAddressObject FindReceiver(string eanIdentifier)
        {
            // Looks up by exact EAN field; when several addresses match, the first one returned is
            // used.
            var addresses = DataManagerFactory.MedComAddressDataManager.GetDataList(
                new SingleFieldFilter(MedComAddressObject.ITEM_EAN_IDENTIFIER, eanIdentifier));
            return addresses.Count > 0 ? (MedComAddressObject)addresses.First : null;
        }

        /// <summary>
        /// Puts the files of the file references into one binary letter to the receiver. Each file
        /// reference gets its object identifier here if it has none yet.
        /// </summary>
        private void SendAttachments(MedComAddressObject receiver, List<MedComReference> references)
        {
            var binaryObjects = new List<BinaryLetter.BinaryLetterTypeBinaryObject>();
            foreach (MedComReference reference in references)
            {
                if ((reference.Type != MedComReference.ReferenceType.BIN && reference.Type != MedComReference.ReferenceType.FILE)
                    || reference.BinFile == null)
                    continue;
                // A reference keeps an identifier it already has, so the letter for a second
                // receiver reuses the identifiers set for the first.
                if (reference.ObjectIdentifier == Guid.Empty)
                    reference.ObjectIdentifier = Guid.NewGuid();
                var binaryObject = new BinaryLetter.BinaryLetterTypeBinaryObject();
                // Format N writes the GUID as 32 hex digits without hyphens.
                binaryObject.ObjectIdentifier = reference.ObjectIdentifier.ToString("N");
                binaryObject.ObjectExtensionCode = EnumUtil.AsEnum<BinaryLetter.ObjectExtensionCodeType>(reference.BinExtension);
                // The whole file is read into memory and Base64 encoded; if the file is gone by
                // now, ReadAllBytes throws and the sending stops for this receiver and all later
                // ones.
                binaryObject.Object_Base64Encoded = Convert.ToBase64String(File.ReadAllBytes(reference.BinFile.FullName));
                binaryObjects.Add(binaryObject);
            }
            // When no reference is a file, e.g. only links, no letter is stored.
            if (binaryObjects.Count == 0)
                return;

            var letter = new BinaryLetter.Emessage();
            letter.Envelope = new BinaryLetter.EnvelopeType();
            letter.Envelope.Identifier = OVERWRITTEN;
            letter.Envelope.AcknowledgementCode = BinaryLetter.AcknowledgementCodeType.minuspositivkvitt;
            letter.Envelope.Sent = new BinaryLetter.DateTimeType();
            letter.Envelope.Sent.Date = DateTime.Now;
            // The time is written as 24-hour hours and minutes, e.g. 14:05.
            letter.Envelope.Sent.Time = DateTime.Now.ToString("HH:mm");
            letter.BinaryLetter = new[] { new BinaryLetter.BinaryLetterType { BinaryObject = binaryObjects.ToArray() } };
            // Stored as a message of its own with a null subject, which leaves SaveMessage to take
            // the subject from MedComMessageType.GetNameFromType through StringTools.OrDefault.
            SaveMessage(MedComMessageType.BinaryLetter, receiver, null, Serialize(letter));
        }

        private void SaveMessage(string type, MedComAddressObject receiver, string subject, string body)
        {
            var messageObject = new MedComMessageObject();
            messageObject.Type = type;
            messageObject.Subject = StringTools.OrDefault(subject, MedComMessageType.GetNameFromType(type));
            messageObject.Priority = ctrl.comboBoxPriority.Text;
            messageObject.Sent = DateTime.Now;
            messageObject.Status = MedComMessageObject.StatusValues.Created;
            messageObject.ReceiverEANIdentifier = receiver.EANIdentifier;
            messageObject.ReceiverIdentifier = receiver.Identifier;
            messageObject.Cpr = person.PersonCpr;
            messageObject.FirstName = person.PersonFirstName;
            messageObject.LastName = person.PersonLastName;
            messageObject.XmlMessage = body;
            // Create returns the stored object, whose MessageId the body save needs, so this order
            // is fixed. A null result throws, and nothing more is saved for this message.
            var created = (MedComMessageObject)DataManagerFactory.MedComMessageDataManager.Create(messageObject);
            if (created == null)
                throw new ApplicationException("MedCom beskeden kunne ikke oprettes.");
            DataManagerFactory.MedComMessageDataManager.SaveMedComMessageBody(created.MessageId, body);
        }

        private static string Serialize(object message)
        {
            var serializer = new XmlSerializer(message.GetType());
            // A plain StringWriter reports UTF-16, and XmlSerializer writes that into the XML
            // declaration; this writer reports UTF-8, so the declaration says utf-8 while the text
            // stays a .NET string.
            using (var writer = new StringWriterWithEncoding(Encoding.UTF8))
            {
                serializer.Serialize(writer, message);
                return writer.ToString();
            }
        }

        /// <summary>
        /// StringWriter whose Encoding property returns the encoding it was given; it is used only
        /// to set the encoding named in the XML declaration.
        /// </summary>
        private class StringWriterWithEncoding : StringWriter
        {
            private readonly Encoding encoding;

            public StringWriterWithEncoding(Encoding encoding)
            {
                this.encoding = encoding;
            }

            public override Encoding Encoding
            {
                get { return encoding; }
            }
        }
    }
}
