/*
 * Turns two kinds of sent-message records into one flat row model for the messages list: outgoing
 * DKAL messages, whose payload is deserialized from the Sending field with NemSMSSerializer, and
 * booking notifications. Each Create method fills every property, mapping codes to the same status
 * and type labels so rows from both sources read alike in one column. Both look up the creator's
 * initials in a dentist DataList supplied by the caller, which MessagesUIP loads once and passes
 * to every call. A MessageObject is built with new and then filled by exactly one Create method.
 */
using NullableTypes;
using System;
using System.Text;
using PrireRel.Data;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.NemSMS.DL;
using PrireRel.NemSMS.DL.Entities;

namespace PrireRel.CybeTor.NemSMS.UI.Messages
{
    public class MessageObject
    {
        public NullableDateTime CreatedDate { get; set; }

        public string Identification { get; set; }

        public string Subject { get; set; }

        public string Text { get; set; }

        public string Status { get; set; }

        public int? BookingId { get; set; }

        public string Type { get; set; }

        public string UserName { get; set; }

        public string Attachment { get; set; }

        /// <summary>
        /// Reads recipient, subject, body and attachment flag from the deserialized payload, and
        /// status, booking and creator from the data object. The CPR number wins over the CVR
        /// number; if both are empty the recipient shows "(invalid)".
        /// </summary>
        public void CreateFromDKAL(DKALOutgoingMessageDataObject dkalMessage, DataList dentistDL)
        {
            AfsendelseType nemSMS = NemSMSSerializer.Deserialize<AfsendelseType>(dkalMessage.Sending, Encoding.UTF8);

            CreatedDate = dkalMessage.CreatedDate;
            if (!string.IsNullOrEmpty(nemSMS.AfsendelseModtager.CPRnummerIdentifikator))
            {
                // Only the CPR path goes through Formatter.MassageCPRString; a CVR number is shown
                // as stored.
                Identification = Formatter.MassageCPRString(nemSMS.AfsendelseModtager.CPRnummerIdentifikator);
            }
            else if (!string.IsNullOrEmpty(nemSMS.AfsendelseModtager.CVRnummerIdentifikator))
            {
                Identification = nemSMS.AfsendelseModtager.CVRnummerIdentifikator;
            }
            else
            {
                Identification = "(invalid)";
            }
            // Only a meddelelse has a title; service messages get an empty subject.
            Subject = (nemSMS.MeddelelseTypeNavn == MeddelelseTypeNavnType.meddelelse) ? nemSMS.MeddelelseTitelTekst : "";
            // Body bytes are decoded as UTF-8 when present; otherwise the service message text is
            // used.
            if (nemSMS.MeddelelseIndholdData != null)
            {
                Text = Encoding.UTF8.GetString(nemSMS.MeddelelseIndholdData);
            }
            else
            {
                Text = nemSMS.MeddelelseServicebeskedTekst;
            }
            Status = ResolveDkalStatus(dkalMessage.SendingStatusCode);
            BookingId = dkalMessage.BookingId;
            Type = ResolveDkalType(nemSMS.MeddelelseTypeNavn);
            UserName = ResolveUserName(dkalMessage.CreatedBy, dentistDL);

            // The null-conditional turns a missing VedhaeftningSamling into null > 0, which is
            // false, so it shows as no attachment; one or more items give "X".
            if (nemSMS.VedhaeftningSamling?.Count > 0)
            {
                Attachment = "X";
            }
            else
            {
                Attachment = "";
            }
        }

        /// <summary>
        /// A booking notification has no subject or attachments, so both are empty strings;
        /// recipient and type both depend on the DKAL_ marker in ToAddress.
        /// </summary>
        public void CreateFromBookingNotification(BookingNotificationObject bookingNotification, DataList dentistDL)
        {
            CreatedDate = bookingNotification.CreatedDateTime;
            Identification = ResolveIdentification(bookingNotification);
            Subject = "";
            Text = bookingNotification.Message;
            Status = ResolveNotificationStatus(bookingNotification.Status);
            BookingId = bookingNotification.BookingId;
            Type = ResolveNotificationType(bookingNotification);
            UserName = ResolveUserName(bookingNotification.CreatedBy, dentistDL);
            Attachment = "";
        }

        /// <summary>
        /// Uses the same labels ResolveNotificationType gives for DKAL_ addresses, so the Type
        /// column groups both sources together; any other enum value shows "?".
        /// </summary>
        private string ResolveDkalType(MeddelelseTypeNavnType type)
        {
            switch (type)
            {
                case MeddelelseTypeNavnType.meddelelse:
                    return "Digital Post";
                case MeddelelseTypeNavnType.serviceBesked:
                    return "NemSMS";
                default:
                    return "?";
            }
        }

        /// <summary>
        /// Dentists are keyed by the user ID as a string, e.g. 42 is looked up as "42"; an unknown
        /// creator shows "?" instead of failing. The object found under that key must be a
        /// DentistObject or the cast throws.
        /// </summary>
        private string ResolveUserName(int userId, DataList dentistDL)
        {
            if (dentistDL.ContainsDataObjectWithKey(userId.ToString()))
            {
                DentistObject user = (DentistObject)dentistDL.GetDataObjectByKey(userId.ToString());
                return user.Initials;
            }
            else
            {
                return "?";
            }
        }

        private string ResolveDkalStatus(NullableInt32 sendingStatusCode)
        {
            if (sendingStatusCode.IsNull)
            {
                return "I kø";
            }
            else
            {
                switch (sendingStatusCode.Value)
                {
                    case 200:
                        return "Afsendt";
                    default:
                        return "Fejl";
                }
            }
        }

        /// <summary>
        /// Strips the DKAL_ marker for display; Replace removes every occurrence, so "DKAL_12345"
        /// becomes "12345", and addresses without it are returned unchanged.
        /// </summary>
        private string ResolveIdentification(BookingNotificationObject bookingNotification)
        {
            if (bookingNotification.ToAddress.Contains("DKAL_"))
            {
                return bookingNotification.ToAddress.Replace("DKAL_","");
            }
            else
            {
                return bookingNotification.ToAddress;
            }
        }

        /// <summary>
        /// Channel and DKAL_ marker together choose the label: Email to a DKAL_ address is "Digital
        /// Post", SMS to one is "NemSMS", and others are plain "e-mail" or "SMS". Any other
        /// notification type shows "?".
        /// </summary>
        private string ResolveNotificationType(BookingNotificationObject bookingNotification)
        {
            switch (bookingNotification.BookingNotificationType)
            {
                case (int)BookingNotificationType.Email:
                    if (!bookingNotification.ToAddress.Contains("DKAL_"))
                    {
                        return "e-mail";
                    }
                    else
                    {
                        return "Digital Post";
                    }
                case (int)BookingNotificationType.SMS:
                    if (!bookingNotification.ToAddress.Contains("DKAL_"))
                    {
                        return "SMS";
                    }
                    else
                    {
                        return "NemSMS";
                    }
                default:
                    return "?";
            }
        }

        private string ResolveNotificationStatus(int statusCode)
        {
            switch (statusCode)
            {
                case (int)NotificationStatus.NotSent:
                    return "I kø";
                case (int)NotificationStatus.Sent:
                    return "Afsendt";
                default:
                    return "Fejl";
            }
        }
    }
}
