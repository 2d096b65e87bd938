// Stand-in for Outlook's interop (Microsoft.Office.Interop.Outlook): the application, its MAPI
// namespace and the default calendar folder, as 023's OutlookSync uses them.
namespace Microsoft.Office.Interop.Outlook
{
    public enum OlDefaultFolders
    {
        olFolderCalendar = 9
    }

    public enum OlItemType
    {
        olAppointmentItem = 1
    }

    /// <summary>
    /// An Outlook without a mail server: one calendar, kept for the life of the process and shared
    /// by every Application created in it.
    /// </summary>
    public class Application
    {
        private static readonly MAPIFolder calendar = new MAPIFolder();

        internal static MAPIFolder Calendar
        {
            get { return calendar; }
        }

        public NameSpace GetNamespace(string Type)
        {
            return new NameSpace();
        }

        /// <summary>
        /// A new appointment belongs to the calendar once it is saved.
        /// </summary>
        public object CreateItem(OlItemType ItemType)
        {
            return new AppointmentItem(calendar);
        }
    }

    public class NameSpace
    {
        /// <summary>
        /// The profile named at logon; the stand-in has one calendar whatever the profile.
        /// </summary>
        public string CurrentProfileName { get; private set; }

        public void Logon(object Profile, object Password, object ShowDialog, object NewSession)
        {
            CurrentProfileName = Profile as string;
        }

        public void Logoff()
        {
            CurrentProfileName = null;
        }

        public MAPIFolder GetDefaultFolder(OlDefaultFolders FolderType)
        {
            return Application.Calendar;
        }
    }
}
