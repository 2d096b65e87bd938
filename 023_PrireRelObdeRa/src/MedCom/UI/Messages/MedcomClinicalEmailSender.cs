/*
 * Builds a MedCom clinical email from the message editor and the current patient.
 * CreateMedcomMessageContents fills the envelope, letter header, sender, receiver, patient,
 * priority, subject and body text into an Emessage with exactly one ClinicalEmail.
 * AttachReferences then adds link and attachment references to that ClinicalEmail. Both methods
 * override MedcomMessageSender and use the inherited ctrl, person, converter and OVERWRITTEN
 * members.
 */
using PrireRel.Interfaces;
using PrireRel.ObdeRa.MedCom.DL;
using PrireRel.General.MedCom.XML.ClinicalEmail;
using PrireRel.Framework;
using System.Linq;
using System.Windows.Forms;
using PrireRel.General.MedCom;

namespace PrireRel.ObdeRa.MedCom.UI.Messages
{
    public class MedcomClinicalEmailSender : MedcomMessageSender<Emessage>
    {
        public MedcomClinicalEmailSender(MedComManageMessageControl control, IPerson per) : base(control, per)
        {
        }

        /// <summary>
        /// This code is written into the letter header and is also the key for the default subject.
        /// </summary>
        protected override string StatisticalCode
        {
            get { return "XDIS91"; }
        }

        protected override void AttachReferences(Emessage message, System.Collections.Generic.IEnumerable<PrireRel.General.MedCom.MedComReference> medComReferences)
        {
            // One Reference is made per input item, kept in input order. An empty input sequence
            // gives an empty array, not null.
            var refernces = new System.Collections.Generic.List<Reference>();
            foreach (var medComReference in medComReferences)
            {
                var refer = new Reference();
                refer.RefDescription = medComReference.Description;
                // SUP and URL store their string directly. BIN and FILE share a ReferenceBIN
                // holding the type, the extension, the identifier as 32 hex digits without
                // hyphens, and the size as text. Any other type leaves Item unset, but the
                // reference is still added with its description.
                switch (medComReference.Type)
                {
                    case MedComReference.ReferenceType.SUP:
                        refer.Item = medComReference.Sup;
                        break;
                    case MedComReference.ReferenceType.URL:
                        refer.Item = medComReference.Url;
                        break;
                    case MedComReference.ReferenceType.BIN:
                    case MedComReference.ReferenceType.FILE:
                        var bin = new ReferenceBIN();
                        bin.ObjectCode = EnumUtil.AsEnum<ObjectCodeType>(medComReference.BinType);
                        bin.ObjectExtensionCode = EnumUtil.AsEnum<ObjectExtensionCodeType>(medComReference.BinExtension);
                        bin.ObjectIdentifier = medComReference.ObjectIdentifier.ToString("N");
                        bin.OriginalObjectSize = medComReference.ObjectSize.ToString();
                        refer.Item = bin;
                        break;
                }

                refernces.Add(refer);
            }

            // Only the first ClinicalEmail receives the references. First throws
            // InvalidOperationException if the message has none.
            message.ClinicalEmail.First().Reference = refernces.ToArray();
        }
        protected override Emessage CreateMedcomMessageContents(PrireRel.ObdeRa.MedCom.DL.MedComAddressObject receiver)
        {
            var messageContents = new Emessage();

            // envelope
            messageContents.Envelope = new EnvelopeType();
            messageContents.Envelope.AcknowledgementCode = AcknowledgementCodeType.OptionalResponse;
            messageContents.Envelope.Identifier = OVERWRITTEN;
            messageContents.Envelope.Sent = new DateTimeType();
            messageContents.Envelope.Sent.Date = System.DateTime.Now;
            // The time is 24-hour hours and minutes, for example 14:05.
            messageContents.Envelope.Sent.Time = System.DateTime.Now.ToString("HH:mm");

            var clinicalEmailType = new ClinicalEmailType();

            messageContents.ClinicalEmail = new[] {clinicalEmailType};

            clinicalEmailType.Letter = new ClinicalEmailLetterType();
            clinicalEmailType.Letter.Identifier = OVERWRITTEN;
            clinicalEmailType.Letter.VersionCode = VersionCodeType.Item7;
            clinicalEmailType.Letter.StatisticalCode = StatisticalCode;
            clinicalEmailType.Letter.Authorisation = new DateTimeType();
            clinicalEmailType.Letter.Authorisation.Date = System.DateTime.Now;
            clinicalEmailType.Letter.Authorisation.Time = System.DateTime.Now.ToString("HH:mm");
            clinicalEmailType.Letter.TypeCode = TypeCodeType.Item5;
            clinicalEmailType.Letter.StatusCode = StatusCodeType.Item0;

            // sender
            clinicalEmailType.Sender = new SenderNoContactType();
            clinicalEmailType.Sender.EANIdentifier = OVERWRITTEN;
            clinicalEmailType.Sender.Identifier = OVERWRITTEN;
            clinicalEmailType.Sender.IdentifierCode = IdentifierCodeType.Item1;
            clinicalEmailType.Sender.OrganisationName = OVERWRITTEN;

            // receiver
            var rec = receiver;
            clinicalEmailType.Receiver = new ReceiverType();
            clinicalEmailType.Receiver.EANIdentifier = rec.EANIdentifier;
            clinicalEmailType.Receiver.Identifier = rec.Identifier;
            clinicalEmailType.Receiver.IdentifierCode = EnumUtil.AsEnum<IdentifierCodeType>(rec.IdentifierCode);

            // patient
            clinicalEmailType.Patient = new PatientType();

            // A CPR containing x or y in either case, since ToLower is applied, selects the
            // MedCPRID element name. Any other CPR selects MedCPRId. Both branches store the same
            // CPR value.
            if (person.PersonCpr.ToLower().Contains("x") || person.PersonCpr.ToLower().Contains("y")) // justitia!
                clinicalEmailType.Patient.ItemElementName = ItemChoiceType.MedCPRID;
            else // normal
                clinicalEmailType.Patient.ItemElementName = ItemChoiceType.MedCPRId; 

            clinicalEmailType.Patient.Item = person.PersonCpr;
            clinicalEmailType.Patient.PersonGivenName = person.PersonFirstName;
            clinicalEmailType.Patient.PersonSurnameName = person.PersonLastName;
            // A missing address or postcode is sent as an empty string rather than being left out.
            clinicalEmailType.Patient.StreetName = person.PersonAddress ?? "";
            clinicalEmailType.Patient.PostCodeIdentifier = person.PersonZip.HasValue ? person.PersonZip.Value.ToString() : "";
            clinicalEmailType.Patient.EpisodeOfCareStatusCode = EpisodeOfCareStatusCode01Type.Item0;

            clinicalEmailType.AdditionalInformation = new ClinicalEmailTypeAdditionalInformation();
            // If nothing is selected (index -1), PrioritySpecified is false and priority is left
            // out. Index 1 gives High, and any other selected index gives Normal.
            if( ctrl.comboBoxPriority.SelectedIndex != -1 )
            {
                clinicalEmailType.AdditionalInformation.PrioritySpecified = true;
                clinicalEmailType.AdditionalInformation.Priority = ctrl.comboBoxPriority.SelectedIndex == 1
                        ? ClinicalEmailTypeAdditionalInformationPriority.High
                        : ClinicalEmailTypeAdditionalInformationPriority.Normal;
            }
            else
            {
                clinicalEmailType.AdditionalInformation.PrioritySpecified = false;
            }

            // The subject box text is passed to StringTools.OrDefault, with the name looked up for
            // StatisticalCode as the fallback.
            clinicalEmailType.AdditionalInformation.Subject = 
                StringTools.OrDefault(ctrl.textBoxSubject.Text, MedComMessageType.GetNameFromType(StatisticalCode));

            // patient findings
            var clinicalInformationNotSignedType = new ClinicalInformationNotSignedType();

            string rtf = ctrl.richTextEditorMain.Rtf;

            string convertedPlainText = converter.ParseRichText(rtf, false);

            // Fixing nonnesense text in top of converted text.
            var endOfNonnesenseHeader = "Riched20 10.0.18362";
            // If the marker occurs, everything up to and including its first occurrence is
            // dropped. For example, "abc Riched20 10.0.18362Hello" becomes "Hello". Otherwise the
            // converted text is sent unchanged.
            clinicalInformationNotSignedType.Text01 = convertedPlainText.Contains(endOfNonnesenseHeader) ? 
                convertedPlainText.Substring(convertedPlainText.IndexOf(endOfNonnesenseHeader) + +endOfNonnesenseHeader.Length)
                : convertedPlainText;
            clinicalEmailType.ClinicalInformation = new[] {clinicalInformationNotSignedType};

            return messageContents;
        }
    }
}
