using System;
using System.IO;
using System.Text;
using System.Xml.Serialization;
using PrireRel.General.MedCom;
using PrireRel.General.MedCom.XML.ClinicalEmail;
using PrireRel.CybeTor.MedCom.DL;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.MedCom.BM
{
    /// <summary>
    /// A letter (clinical e-mail, XDIS91) about a patient to a MedCom contact, as M160F sends it:
    /// the message holds the letter's XML under a new envelope id, and the header the envelope, the
    /// patient and the receiver, by which the message list shows it.
    /// </summary>
    public static class MedComLetter
    {
        /// <summary>
        /// Why the letter cannot be sent, or null when it can: it needs a receiver, a patient and a
        /// text.
        /// </summary>
        public static string Refusal(MedComContactObject receiver, PatientObject patient, string text)
        {
            if (receiver == null || string.IsNullOrEmpty(receiver.MedComContactEANId))
                return "Vælg en modtager.";
            if (patient == null)
                return "Vælg en patient (CPR-nummer).";
            if (string.IsNullOrWhiteSpace(text))
                return "Skriv brevets tekst.";
            return null;
        }

        /// <summary>
        /// The letter's XML: the envelope (sent now), the letter, the sender (the clinic's name and
        /// contractor number, when given), the receiver, the patient, the subject and the text.
        /// </summary>
        public static string Xml(string envelopeId, DateTime sent, string senderName, string senderId,
            MedComContactObject receiver, PatientObject patient, string subject, string text)
        {
            ClinicalEmailType letter = new ClinicalEmailType();
            letter.Letter = new ClinicalEmailLetterType();
            letter.Letter.Identifier = envelopeId;
            letter.Letter.VersionCode = VersionCodeType.XD9134L;
            letter.Letter.StatisticalCode = MedComMessageType.ClinicalEmail;
            letter.Letter.Authorisation = new DateTimeType { Date = sent, Time = sent.ToString("HH:mm") };
            letter.Letter.TypeCode = TypeCodeType.XDIS91;
            letter.Letter.StatusCode = StatusCodeType.nytbrev;

            letter.Sender = new SenderNoContactType();
            letter.Sender.EANIdentifier = "";
            letter.Sender.Identifier = senderId ?? "";
            letter.Sender.IdentifierCode = IdentifierCodeType.ydernummer;
            letter.Sender.OrganisationName = senderName ?? "";

            letter.Receiver = new ReceiverType();
            letter.Receiver.EANIdentifier = receiver.MedComContactEANId;
            letter.Receiver.Identifier = receiver.MedComContactId ?? "";
            IdentifierCodeType code;
            letter.Receiver.IdentifierCode = Enum.TryParse(receiver.MedComContactIdType, out code) ? code : IdentifierCodeType.lokationsnummer;

            letter.Patient = new PatientType();
            letter.Patient.ItemElementName = ItemChoiceType.CivilRegistrationNumber;
            letter.Patient.Item = patient.Cpr;
            letter.Patient.PersonGivenName = patient.PersonFirstName;
            letter.Patient.PersonSurnameName = patient.PersonLastName;
            letter.Patient.StreetName = patient.PersonAddress ?? "";
            letter.Patient.PostCodeIdentifier = patient.PersonZip.HasValue ? patient.PersonZip.Value.ToString() : "";
            letter.Patient.EpisodeOfCareStatusCode = EpisodeOfCareStatusCode01Type.inaktiv;

            letter.AdditionalInformation = new ClinicalEmailTypeAdditionalInformation();
            letter.AdditionalInformation.Subject = string.IsNullOrEmpty(subject) ? MedComMessageType.GetNameFromType(MedComMessageType.ClinicalEmail) : subject;
            letter.ClinicalInformation = new[] { new ClinicalInformationNotSignedType { Text01 = text } };

            Emessage message = new Emessage();
            message.Envelope = new EnvelopeType();
            message.Envelope.Identifier = envelopeId;
            message.Envelope.AcknowledgementCode = AcknowledgementCodeType.minuspositivkvitt;
            message.Envelope.Sent = new DateTimeType { Date = sent, Time = sent.ToString("HH:mm") };
            message.ClinicalEmail = new[] { letter };

            XmlSerializer serializer = new XmlSerializer(typeof(Emessage));
            using (StringWriter writer = new Utf8StringWriter())
            {
                serializer.Serialize(writer, message);
                return writer.ToString();
            }
        }

        /// <summary>
        /// The header the message list shows: the envelope, the patient, the sender and the
        /// receiver.
        /// </summary>
        public static MedComMessageHeaderObject Header(string envelopeId, DateTime sent, string senderName, string senderId,
            MedComContactObject receiver, PatientObject patient)
        {
            MedComMessageHeaderObject header = new MedComMessageHeaderObject();
            header.MedComEnvelopeId = envelopeId;
            header.MedComEnvelopeSentDate = sent;
            header.MedComMessageId = envelopeId;
            header.MedComMessageStatisticalCode = MedComMessageType.ClinicalEmail;
            header.MedComMessagePersonType = "CivilRegistrationNumber";
            header.MedComMessagePersonCPR = patient.Cpr;
            header.MedComMessagePersonFirstName = patient.PersonFirstName;
            header.MedComMessagePersonLastName = patient.PersonLastName;
            header.MedComMessageSenderId = senderId;
            header.MedComMessageSenderOrganisationName = senderName;
            header.MedComMessageReceiverEANId = receiver.MedComContactEANId;
            header.MedComMessageReceiverId = receiver.MedComContactId;
            header.MedComMessageReceiverOrganisationName = receiver.MedComContactOrganisationName;
            return header;
        }

        private class Utf8StringWriter : StringWriter
        {
            public override Encoding Encoding
            {
                get { return Encoding.UTF8; }
            }
        }
    }
}
