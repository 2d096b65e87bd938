/*
 * Holds one logged command: its line id, timestamp, status, message, body XML, the ids it produced
 * offline and online, the line it depends on and its last error. Items sort by line id. After
 * construction only the status, the last error, the online ids and FriendlyText change; all but
 * FriendlyText change through internal setters that the log manager calls.
 */
using System;
using System.Xml;

 namespace PrireRel.Data.PlaybackEngine

 {
    /// <summary>
    /// Summary description for playback_log_item.
    /// </summary>
    public class PlaybackLogItem : IComparable
    {
        /// <summary>
        /// Unique within a log; it serves as the file number and as the target of other items'
        /// dependsOn.
        /// </summary>
        private int playbackLogLineId;
        private DateTime timestamp;
        private enumPlaybackStatus status;
        private string message;
        /// <summary>
        /// Online ids stay 0 until a successful replay of a creating command stores the server's
        /// ids.
        /// </summary>
        private int onlineResultId;
        /// <summary>
        /// Ids the command produced locally; the second is 0 unless AddJournalEntry returned an
        /// intervention id.
        /// </summary>
        private int offlineResultId;
        private int onlineResultId2;
        private int offlineResultId2;
        /// <summary>
        /// Line id of the item this one relies on, or 0 when it relies on none.
        /// </summary>
        private int dependsOn;
        /// <summary>
        /// The command body as XML text, possibly holding a ### placeholder.
        /// </summary>
        private string xmlData;
        /// <summary>
        /// Not written by saveLogItem, so it is lost when items are reloaded.
        /// </summary>
        private string friendlyText = ""; // must be set in log manager, so headers can be displayed for view
        private string lastError = "";

        /// <summary>
        /// Takes offlineResultId2 before onlineResultId2, the reverse of the next constructor's
        /// order, and always starts with an empty last error.
        /// </summary>
        public PlaybackLogItem (int playbackLogLineId, DateTime timestamp, enumPlaybackStatus status, string message, int onlineResultId, int offlineResultId, int dependsOn, string xmlData, int offlineResultId2, int onlineResultId2)
        {
            this.playbackLogLineId = playbackLogLineId;
            this.timestamp = timestamp;
            this.status = status;
            this.message = message;
            this.onlineResultId = onlineResultId;
            this.offlineResultId = offlineResultId;
            this.onlineResultId2 = onlineResultId2;
            this.offlineResultId2 = offlineResultId2;
            this.dependsOn = dependsOn;
            this.xmlData = xmlData;
            this.lastError = "";
        }

        /// <summary>
        /// Used by loadLogItem to rebuild an item from every saved field.
        /// </summary>
        public PlaybackLogItem (int playbackLogLineId, DateTime timestamp, enumPlaybackStatus status, string message, int onlineResultId, int offlineResultId, int dependsOn, string xmlData, string lastError, int onlineResultId2, int offlineResultId2)
        {
            this.playbackLogLineId = playbackLogLineId;
            this.timestamp = timestamp;
            this.status = status;
            this.message = message;
            this.onlineResultId = onlineResultId;
            this.offlineResultId = offlineResultId;
            this.offlineResultId2 = offlineResultId2;
            this.onlineResultId2 = onlineResultId2;
            this.dependsOn = dependsOn;
            this.xmlData = xmlData;
            this.lastError = lastError;
        }

        /// <summary>
        /// Used by interceptCommand: the item starts Pending, stamped with the current time, with
        /// both online ids 0. It keeps only the inner XML of the command's first body element,
        /// wrapped in a new body element, so a command without a body element fails here.
        /// </summary>
        public PlaybackLogItem (int playbackLogLineId, String message, XmlDocument request, int dependsOn, int offlineResult, int offlineResult2)
        {
            this.playbackLogLineId = playbackLogLineId;
            this.timestamp = DateTime.Now;
            this.status = enumPlaybackStatus.Pending;
            this.message = message;
            this.onlineResultId = 0;
            this.offlineResultId = offlineResult;
            this.offlineResultId2 = offlineResult2;
            this.dependsOn = dependsOn;

            this.xmlData = String.Format("<body>{0}</body>", request.SelectSingleNode("//body").InnerXml);
        }

        internal void setStatus (enumPlaybackStatus status)
        {
            this.status = status;
        }

        internal void setLastError(string lastError)
        {
            this.lastError = lastError;
        }

        public int PlaybackLogLineId 
        {
            get 
            {
                return this.playbackLogLineId;
            }
        }
        
        public System.DateTime Timestamp
        {
            get 
            {
                return this.timestamp;
            }
        }

        public PrireRel.Data.PlaybackEngine.enumPlaybackStatus Status
        {
            get 
            {
                return this.status;
            }
        }

        public string Message
        {
            get 
            {
                return this.message;
            }
        }
        
        public int OnlineResultId
        {
            get 
            {
                return this.onlineResultId;
            }
        }
        
        public int OfflineResultId
        {
            get 
            {
                return this.offlineResultId;
            }
        }

        public int DependsOn
        {
            get 
            {
                return this.dependsOn;
            }
        }

        public string XmlData 
        {
            get 
            {
                    return this.xmlData;
            }
        }

        public string LastError
        {
            get 
            {
                return this.lastError;
            }
        }

        #region IComparable Members

        /// <summary>
        /// This item counts as smaller than anything that is not an item; two items compare by line
        /// id, which gives ascending order in getPlaybackLogItems.
        /// </summary>
        public int CompareTo(object obj)
        {
            PlaybackLogItem pli = obj as PlaybackLogItem;
            if (pli == null) return -1;
            return this.PlaybackLogLineId.CompareTo(pli.PlaybackLogLineId);
        }

        #endregion

        internal void setOnlineResultId (int id)
        {
            this.onlineResultId = id;
        }

        internal void setOnlineResultId2 (int id)
        {
            this.onlineResultId2 = id;
        }

        /// <summary>
        /// Display text with no effect on saving or playback; empty by default.
        /// </summary>
        public string FriendlyText
        {
            get { return friendlyText; }
            set { friendlyText = value; }
        }

        public int OnlineResultId2
        {
            get { return onlineResultId2; }
        }

        public int OfflineResultId2
        {
            get { return offlineResultId2; }
        }
    }
}
