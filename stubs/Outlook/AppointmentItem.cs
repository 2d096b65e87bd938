// Stand-in for Outlook's interop (Microsoft.Office.Interop.Outlook): appointments and their user
// properties.
using System;
using System.Collections.Generic;

namespace Microsoft.Office.Interop.Outlook
{
    public enum OlSensitivity
    {
        olNormal = 0,
        olPersonal = 1,
        olPrivate = 2,
        olConfidential = 3
    }

    public enum OlUserPropertyType
    {
        olText = 1,
        olDateTime = 5
    }

    public interface _AppointmentItem
    {
        DateTime Start { get; set; }
        DateTime End { get; set; }
        string Subject { get; set; }
        OlSensitivity Sensitivity { get; set; }
        bool AllDayEvent { get; set; }
        DateTime LastModificationTime { get; }
        UserProperties UserProperties { get; }
        void Save();
        void Delete();
    }

    internal class AppointmentItem : _AppointmentItem
    {
        private readonly MAPIFolder folder;
        private readonly UserProperties userProperties = new UserProperties();

        internal AppointmentItem(MAPIFolder folder)
        {
            this.folder = folder;
            LastModificationTime = DateTime.Now;
        }

        public DateTime Start { get; set; }
        public DateTime End { get; set; }
        public string Subject { get; set; }
        public OlSensitivity Sensitivity { get; set; }
        public bool AllDayEvent { get; set; }
        public DateTime LastModificationTime { get; private set; }

        public UserProperties UserProperties
        {
            get { return userProperties; }
        }

        public void Save()
        {
            LastModificationTime = DateTime.Now;
            folder.Save(this);
        }

        public void Delete()
        {
            // Only removes the item from the calendar's list and fires ItemRemove. Outlook instead
            // moves a deleted appointment to the Deleted Items folder.
            folder.Delete(this);
        }
    }

    public class UserProperties
    {
        private readonly List<UserProperty> properties = new List<UserProperty>();

        public UserProperty Find(string Name, object Custom = null)
        {
            return properties.Find(p => p.Name == Name);
        }

        /// <summary>
        /// Adding a name that the item already has returns the property it has, with its value.
        /// A new text property holds "", a new date "none" (1 January 4501, as Outlook).
        /// </summary>
        public UserProperty Add(string Name, OlUserPropertyType Type, object AddToFolderFields = null, object DisplayFormat = null)
        {
            // AddToFolderFields and DisplayFormat are ignored, so no field is ever added to the
            // folder. Outlook adds one by default.
            UserProperty property = Find(Name);
            if (property == null)
            {
                property = new UserProperty(Name, Type);
                properties.Add(property);
            }
            return property;
        }
    }

    public class UserProperty
    {
        internal UserProperty(string name, OlUserPropertyType type)
        {
            Name = name;
            Type = type;
            Value = type == OlUserPropertyType.olDateTime ? (object)new DateTime(4501, 1, 1) : string.Empty;
        }

        public string Name { get; private set; }
        public OlUserPropertyType Type { get; private set; }
        public object Value { get; set; }
    }
}
