// Stand-in for the application server's booking notifications (ScheduleBookingNotifications) and the
// SMS and e-mail service they go out through: a booking whose notification media ask for SMS (8) or
// e-mail (4) gets a notification to the patient's mobile number or e-mail address, sent at once.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Xml.Linq;

namespace AppServer
{
    public static class Notifications
    {
        private const int MediaEmail = 4;
        private const int MediaSms = 8;
        private const int TypeEmail = 2;
        private const int TypeSms = 3;

        /// <summary>
        /// For each booking of the sent bookingIds (comma-separated) that has a patient: one
        /// bookingNotification per medium asked for (SMS to mobilePhoneNumber, e-mail to email),
        /// unless the booking already has one of that type for its status. Each new one is recorded
        /// as sent (status 1, completedDateTime now; its text is written to
        /// notifications/&lt;bookingNotificationId&gt;.txt in the data folder). Answers the
        /// booking's notifications of its status.
        /// </summary>
        public static List<XElement> Schedule(Stores stores, XElement body, string dentistId)
        {
            EntityStore notifications = stores["bookingNotification"];
            string[] keys = { "bookingNotificationId" };
            List<XElement> answer = new List<XElement>();
            string ids = body.Descendants("bookingIds").FirstOrDefault()?.Value ?? "";
            foreach (string id in ids.Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries))
            {
                XElement booking = stores["booking"].Records.FirstOrDefault(b => Matcher.SameValue(EntityStore.Value(b, "bookingId") ?? "", id.Trim()));
                string patientId = booking != null ? EntityStore.Value(booking, "patientId") : null;
                if (string.IsNullOrEmpty(patientId))
                {
                    continue;
                }
                XElement patient = stores["patient"].Records.FirstOrDefault(p => Matcher.SameValue(EntityStore.Value(p, "patientId") ?? "", patientId));
                string status = EntityStore.Value(booking, "status") ?? "";
                int.TryParse(EntityStore.Value(booking, "notificationMedia"), out int media);
                foreach (int[] medium in new[] { new[] { MediaSms, TypeSms }, new[] { MediaEmail, TypeEmail } })
                {
                    string address = patient == null ? null : EntityStore.Value(patient, medium[1] == TypeSms ? "mobilePhoneNumber" : "email");
                    if ((media & medium[0]) == 0 || string.IsNullOrEmpty(address) || Existing(notifications, id, status, medium[1]) != null)
                    {
                        continue;
                    }
                    string now = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture);
                    XElement notification = new XElement("bookingNotification",
                        new XElement("bookingNotificationType", medium[1]),
                        new XElement("bookingId", id.Trim()),
                        new XElement("entityId", patientId),
                        new XElement("bookingStatus", status),
                        new XElement("fromAddress", ""),
                        new XElement("toAddress", address),
                        new XElement("message", Text(stores, booking)),
                        new XElement("scheduleDateTime", now),
                        new XElement("status", 1),
                        new XElement("completedDateTime", now),
                        new XElement("createdBy", dentistId ?? "0"),
                        new XElement("createdDateTime", now),
                        new XElement("ignoreAfter", EntityStore.Value(booking, "startTime") ?? now),
                        new XElement("retriesLeft", 0));
                    notifications.AssignKeys(keys, notification);
                    XElement stored = notifications.Put(keys, notification);
                    string folder = Path.Combine(stores.Folder, "notifications");
                    Directory.CreateDirectory(folder);
                    File.WriteAllText(Path.Combine(folder, EntityStore.Value(stored, "bookingNotificationId") + ".txt"),
                        address + Environment.NewLine + EntityStore.Value(stored, "message"));
                }
                notifications.Save();
                answer.AddRange(notifications.Records.Where(n => Matcher.SameValue(EntityStore.Value(n, "bookingId") ?? "", id.Trim())
                    && (EntityStore.Value(n, "bookingStatus") ?? "") == status));
            }
            return answer;
        }

        private static XElement Existing(EntityStore notifications, string bookingId, string status, int type)
        {
            return notifications.Records.FirstOrDefault(n => Matcher.SameValue(EntityStore.Value(n, "bookingId") ?? "", bookingId.Trim())
                && (EntityStore.Value(n, "bookingStatus") ?? "") == status
                && EntityStore.Value(n, "bookingNotificationType") == type.ToString(CultureInfo.InvariantCulture));
        }

        /// <summary>
        /// The reminder's text, worded here as the code names none: the booking's time and its
        /// clinic (the clinic of its first chair).
        /// </summary>
        private static string Text(Stores stores, XElement booking)
        {
            DateTime.TryParse(EntityStore.Value(booking, "startTime"), CultureInfo.InvariantCulture, DateTimeStyles.None, out DateTime start);
            string chairId = (EntityStore.Value(booking, "chairIds") ?? "").Split(',')[0].Trim();
            XElement chair = stores["chair"].Records.FirstOrDefault(c => Matcher.SameValue(EntityStore.Value(c, "chairId") ?? "", chairId));
            XElement clinic = chair == null ? null : stores["clinic"].Records.FirstOrDefault(c => Matcher.SameValue(EntityStore.Value(c, "clinicId") ?? "", EntityStore.Value(chair, "clinicId") ?? ""));
            string where = clinic != null ? " hos " + EntityStore.Value(clinic, "name") : "";
            return "Påmindelse: Du har en aftale" + where + " den " + start.ToString("dd-MM-yyyy", CultureInfo.InvariantCulture)
                + " kl. " + start.ToString("HH:mm", CultureInfo.InvariantCulture) + ".";
        }
    }
}
