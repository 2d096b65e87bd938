/*
 * Builds a MedCom discharge letter from the message editor and the patient, and requires valid
 * admission and discharge dates read from masked text boxes. The body is not serialized directly.
 * CreateMedcomMessageContents stores the converted plain text in epicrisisText and puts a fresh
 * random token in the body. ApplyFixAfterXmlSerialization later swaps that token in the serialized
 * XML for the text, so the text appears without XML escaping. These two fields are state shared
 * between the calls, so the swap depends on CreateMedcomMessageContents having run first on the
 * same instance.
 */
using System;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.MedCom.DL;
using PrireRel.MedCom.DL.HospitalReferral;
using PrireRel.Framework;
using System.Linq;
using System.Windows.Forms;
using PrireRel.General.MedCom;

namespace PrireRel.ObdeRa.MedCom.UI.Messages
{
    public class MedcomDischargeLetterSender : MedcomMessageSender<Emessage>
    {
        /// <summary>
        /// 24-hour time, for example 09:30.
        /// </summary>
        const string CONST_TIME_FORMAT = "HH:mm";
        /// <summary>
        /// Day, month and four-digit year separated by hyphens. It is internal so that other
        /// classes in the assembly can match the input format.
        /// </summary>
        internal const string CONST_DATE_FORMAT = "dd-MM-yyyy";

        public MedcomDischargeLetterSender(MedComManageMessageControl control, IPerson per) : base(control, per)
        {
        }
        
        protected override string StatisticalCode
        {
            get { return "XDIS01"; }
        }

        /// <summary>
        /// Holds the token written into the body. A new value is set by each
        /// CreateMedcomMessageContents call.
        /// </summary>
        private string replaceMe = string.Empty;
        /// <summary>
        /// Holds the plain text converted from the editor's RTF, which is inserted after
        /// serialization.
        /// </summary>
        private string epicrisisText = string.Empty;

        protected override Emessage CreateMedcomMessageContents(PrireRel.ObdeRa.MedCom.DL.MedComAddressObject receiver)
        {
            // A single timestamp is reused so that the envelope and authorisation times agree.
            var now = System.DateTime.Now;
            var messageContents = new Emessage();

            // envelope
            messageContents.Envelope = new EnvelopeType();
            messageContents.Envelope.AcknowledgementCode = AcknowledgementCodeType.OptionalResponse;
            messageContents.Envelope.Identifier = OVERWRITTEN;
            messageContents.Envelope.Sent = new DateTimeType();
            messageContents.Envelope.Sent.Date = now;
            messageContents.Envelope.Sent.Time = now.ToString(CONST_TIME_FORMAT);

            var dischargeLetterType = new DischargeLetterType();
            messageContents.DischargeLetter = new[] { dischargeLetterType };
            dischargeLetterType.Letter = new DischargeLetterLetterType();
            dischargeLetterType.Letter.Identifier = OVERWRITTEN;
            dischargeLetterType.Letter.VersionCode = VersionCodeType.Item0;
            dischargeLetterType.Letter.StatisticalCode = StatisticalCode;
            dischargeLetterType.Letter.Authorisation = new DateTimeType();
            dischargeLetterType.Letter.Authorisation.Date = now;
            dischargeLetterType.Letter.Authorisation.Time = now.ToString(CONST_TIME_FORMAT);
            dischargeLetterType.Letter.TypeCode = TypeCodeType.Item0;
            dischargeLetterType.Letter.StatusCode = StatusCodeType.Item0;

            // sender
            dischargeLetterType.Sender = new SenderType();
            dischargeLetterType.Sender.EANIdentifier = OVERWRITTEN;
            dischargeLetterType.Sender.Identifier = OVERWRITTEN;
            dischargeLetterType.Sender.IdentifierCode = IdentifierCodeType.Item1;
            dischargeLetterType.Sender.OrganisationName = OVERWRITTEN;

            // receiver
            dischargeLetterType.Receiver = new ReceiverType();
            dischargeLetterType.Receiver.EANIdentifier = receiver.EANIdentifier;
            dischargeLetterType.Receiver.Identifier = receiver.Identifier;
            dischargeLetterType.Receiver.IdentifierCode = EnumUtil.AsEnum<IdentifierCodeType>(receiver.IdentifierCode);

            // patient
            dischargeLetterType.Patient = new PatientType();

            // Same rule as the clinical email: a CPR containing x or y selects MedCPRID, otherwise
            // MedCPRId, here using this schema's ItemChoiceType1.
            if (person.PersonCpr.ToLower().Contains("x") || person.PersonCpr.ToLower().Contains("y")) // justitia!
                dischargeLetterType.Patient.ItemElementName = ItemChoiceType1.MedCPRID;
            else // normal
                dischargeLetterType.Patient.ItemElementName = ItemChoiceType1.MedCPRId;

            dischargeLetterType.Patient.Item = person.PersonCpr;
            dischargeLetterType.Patient.PersonGivenName = person.PersonFirstName;
            dischargeLetterType.Patient.PersonSurnameName = person.PersonLastName;
            dischargeLetterType.Patient.StreetName = person.PersonAddress ?? "";
            dischargeLetterType.Patient.PostCodeIdentifier = person.PersonZip.HasValue ? person.PersonZip.Value.ToString() : "";
            dischargeLetterType.Patient.EpisodeOfCareStatusCode = EpisodeOfCareStatusCode01Type.Item0;

            // The discharge date is checked first, so when both dates are invalid the exception
            // names the discharge date. Either failure aborts message creation.
            SetDischargeDate_throwExceptionIfMissing(dischargeLetterType);
            SetAdmissionDate_throwExceptionIfMissing(dischargeLetterType);

            // patient findings
            var clinicalInformationNotSignedType = new ClinicalInformationType();
            dischargeLetterType.ClinicalInformation = new[] { clinicalInformationNotSignedType };
            clinicalInformationNotSignedType.Text01 = new FormattedTextType();

            // Convert rtf to plain text - and save the result on epicrisisText
            this.epicrisisText = converter.ParseRichText(ctrl.richTextEditorMain.Rtf, false);

            // A new GUID in the N format consists only of hex digits. It therefore passes through
            // serialization unchanged and can be found again by plain string replacement.
            this.replaceMe = Guid.NewGuid().ToString("N"); // Add some random value

            clinicalInformationNotSignedType.Text01.Text = new string[] { this.replaceMe };

            return messageContents;
        }

        internal void SetAdmissionDate_throwExceptionIfMissing(DischargeLetterType letter)
        {
            letter.Admission = CreateDateTimeType_throwExceptionIsMissing(ctrl.maskedTextBoxAdmissionDate.Text, "indskrivningsdato");
        }

        internal void SetDischargeDate_throwExceptionIfMissing(DischargeLetterType letter)
        {
            letter.Discharge = CreateDateTimeType_throwExceptionIsMissing(ctrl.maskedTextBoxDischargeDate.Text, "udskrivningsdato");
        }

        private DateTimeType CreateDateTimeType_throwExceptionIsMissing(string dateInputFromGui, string fieldNameForException)
        {
            DateTime date;
            // Parsing uses the exact format and the current culture, because the provider is null.
            // The parsed value is at midnight, so Time is always "00:00". Empty, wrongly formatted
            // or impossible dates fall through to the exception, whose message names the field and
            // the expected format.
            if (DateTime.TryParseExact(dateInputFromGui, CONST_DATE_FORMAT, null, System.Globalization.DateTimeStyles.AssumeLocal, out date))
            {
                return new DateTimeType() { Date = date, Time = date.ToString(CONST_TIME_FORMAT) };
            }
            throw new ApplicationException("Epikrisebeskeder skal have en gyldig " + fieldNameForException + " på formen " + CONST_DATE_FORMAT + ".");
        }

        /// <summary>
        /// Same mapping as the clinical email sender, but the references are put on the first
        /// DischargeLetter.
        /// </summary>
        protected override void AttachReferences(Emessage message, System.Collections.Generic.IEnumerable<PrireRel.General.MedCom.MedComReference> medComReferences)
        {
            var refernces = new System.Collections.Generic.List<Reference>();
            foreach (var medComReference in medComReferences)
            {
                var refer = new Reference();
                refer.RefDescription = medComReference.Description;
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

            message.DischargeLetter.First().Reference = refernces.ToArray();
        }

        /// <summary>
        /// Write the transformed clobText to the xml like the user expects(meaning the data from rtf and not the xml encoded data) 
        /// </summary>
        /// <param name="xml"></param>
        /// <returns></returns>
        protected override string ApplyFixAfterXmlSerialization(string xml)
        {
            // Every occurrence of the token is replaced, and the text goes into the XML as is,
            // without escaping.
            return xml.Replace(this.replaceMe, this.epicrisisText);
        }
    }
}
