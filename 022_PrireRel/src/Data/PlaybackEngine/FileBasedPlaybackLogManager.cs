/*
 * Keeps a log of data-changing commands made without a server connection and replays them later.
 * interceptCommand numbers each logged command, records the ids its local result returned, links
 * it to an earlier creating command through createdItems and swaps the linked id in the command
 * for a ### placeholder. playbackCommand later fills that placeholder with the earlier item's
 * online id and sends the command. Each item is written to its own PL<id>.log file; init should
 * run before interception so both tables are rebuilt from those files and numbering continues
 * after them instead of restarting at 1 and overwriting PL1.log. Subclasses supply
 * getFactoryObject.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Xml;
using System.IO;
using System.Windows.Forms;
using log4net;

 namespace PrireRel.Data.PlaybackEngine

 {
    /// <summary>
    /// Summary description for file_based_playback_log_manager.
    /// </summary>
    public abstract class FileBasedPlaybackLogManager : IPlaybackLogManager
    {        
        /// <summary>
        /// One log4net logger shared by all instances, named after this class.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        
        /// <summary>
        /// Element names of the saved item file; loadLogItem reads the same names, so renaming any
        /// of them makes existing log files unreadable.
        /// </summary>
        private const string XML_TAG_ROOT = "playbackLogItem";
        private const string XML_TAG_ID = "id";
        private const string XML_TAG_OFFLINE_RESULT = "offlineResultId";
        private const string XML_TAG_ONLINE_RESULT = "onlineResultId";
        private const string XML_TAG_OFFLINE_RESULT2 = "offlineResultId2";
        private const string XML_TAG_ONLINE_RESULT2 = "onlineResultId2";
        private const string XML_TAG_DEPENDS_ON = "dependsOn";
        private const string XML_TAG_MESSAGE = "message";
        private const string XML_TAG_XMLDATA = "xmlData";
        private const string XML_TAG_TIMESTAMP = "timestamp";
        private const string XML_TAG_STATUS = "status";
        private const string XML_TAG_LAST_ERROR = "lastError";

        /// <summary>
        /// Keyed by the int line id, which runs 1, 2, 3 and so on with no gaps, so the highest id
        /// equals the count.
        /// </summary>
        private Hashtable logLines; // maps id's to PlaybackLogItem objects
        /// <summary>
        /// Keyed by genome name joined with an offline id, for example booking and 42 give
        /// booking42; a creating command sits under two keys when it also produced a second id.
        /// </summary>
        private Hashtable createdItems; // maps created db ids to items

        /// <summary>
        /// Supplies the DataObject placed in the RequestContext when a logged command is replayed.
        /// </summary>
        protected abstract DataObject getFactoryObject(XmlDocument command);

	

        /// <summary>
        /// Both tables start empty; init fills them from disk.
        /// </summary>
        public FileBasedPlaybackLogManager() : base()
        {
            logLines = new Hashtable();
            createdItems = new Hashtable();
        }

        #region IPlaybackLogManager Members          
        /// <summary>
        /// Receives a command together with the result it produced locally; commands not in the
        /// interceptable list are ignored entirely. The item is saved to disk before it is added to
        /// logLines, so a failed save leaves nothing in memory and raises no event.
        /// </summary>
        public void interceptCommand(XmlDocument command, PrireRel.Data.Interfaces.IServerResponseParser result)
        {
            int logLineId;
            // The next id is one past the id stored under key Count, which is the last item
            // because ids run from 1 without gaps; with three items, logLines[3] has id 3 and the
            // new item gets 4.
            if (logLines.Count == 0)
                logLineId = 1;
            else
                logLineId = ((PlaybackLogItem)logLines[logLines.Count]).PlaybackLogLineId + 1;

            // om det er en 'create' kommando, så gem id i createdItems, da er det muliggjort at finde afhængigheder
            // i fremtidige kommandoer
            if (isInterceptableCommand(command))
            {
                int offlineItemId = 0;
                int offlineItemId2 = 0;
                int offlineResult2 = 0;
                int dependsOnId = 0;
                bool creatingCommand = false;

                string genome = getGenomeOfCommand(command);
                                
                int offlineResult = 0;
                // The id the command produced locally comes from the first data object of the
                // result, so the result must hold at least one. AddJournalEntry returns the
                // diagnosis id in diagGepjId and may add an intervention id in interventGepjId,
                // which is used only when it is neither empty nor 0. int.Parse throws on
                // non-numeric text.
                if (getCommandName(command) == "AddJournalEntry")
                {
                    string diagItem = result.DataObjects[0].Items["diagGepjId"].ToString();
                    offlineResult = int.Parse(diagItem);
                    string interItemStr = result.DataObjects[0].Items["interventGepjId"].ToString();
                     if ((interItemStr != null) && (interItemStr != "") && (interItemStr != "0"))
                     {
                         int interItemId = int.Parse(interItemStr);
                         offlineResult2 = interItemId; 
                     }
                }
                else if (getCommandName(command) == "AddJournalNoteToDiag")
                {
                    string diagItem = result.DataObjects[0].Items["diagGepjId"].ToString();
                    offlineResult = int.Parse(diagItem);
                }
                else
                { 
                    // Every other command uses the first data object's UniqueKey as its id.
                    offlineResult = int.Parse(result.DataObjects[0].UniqueKey);
                }

                // A creating command records its own offline ids on the item, so later commands
                // that use those ids can be linked to it.
                if (isCreatingCommand(command))
                {
                	if (log.IsDebugEnabled) log.Debug("Command was not seen as a 'creating' command");
                    offlineItemId = offlineResult; 
                    offlineItemId2 = offlineResult2;
                    if (getCommandName(command) == "AddResultsToIntervention")
                    {
                        // AddResultsToIntervention may refer to an intervention created offline:
                        // if journal plus that id is a key in createdItems, the command depends on
                        // that item, and its interventionId becomes ###, which
                        // replaceOfflineWithOnlineReference fills with the second online id during
                        // playback.
                        int offInterventionId = int.Parse(command.SelectSingleNode("//interventionId").InnerText);

                        PlaybackLogItem plorItem = createdItems[genome + offInterventionId] as PlaybackLogItem;
                        if (plorItem != null)
                        {
                            dependsOnId = plorItem.PlaybackLogLineId;
                            command.SelectSingleNode("//interventionId").InnerText = "###"; // tag supposed to be replaced with actual item 
                        }
                    }
                    creatingCommand = true;
                }
                else  // its the 'use' of a command that can create
                {
                    // A non-creating command depends on the item that created the same genome and
                    // id; for example, SaveBooking returning 42 after a logged CreateBooking that
                    // produced 42 finds booking42. The id element is then set to ### for
                    // replacement at playback: diagGepjId for AddJournalNoteToDiag, otherwise the
                    // element named by getIdAttribute.
                    PlaybackLogItem pli = createdItems[genome + offlineResult] as PlaybackLogItem;
                    if (pli != null)
                    {
			                if (log.IsDebugEnabled) log.DebugFormat("Command was seen as dependant on {0}", pli);
                            dependsOnId = pli.PlaybackLogLineId;
                            if (getCommandName(command) == "AddJournalNoteToDiag")
                            {
                                command.SelectSingleNode("//diagGepjId").InnerText = "###"; // tag supposed to be replaced with actual item 
                            }
                            else 
                            {
                                command.SelectSingleNode("//" + getIdAttribute(getGenomeOfCommand(command))).InnerText = "###"; // tag supposed to be replaced with actual item 
                            }
                    }
                }

                // The new item is Pending, stamped with the current time and given the command
                // name as its message; any ### placeholder is already in the command at this
                // point, so it is stored with the item.
                PlaybackLogItem item = new PlaybackLogItem(logLineId, getCommandName(command), command, dependsOnId, offlineItemId, offlineItemId2);
                saveLogItem(item);
                logLines[item.PlaybackLogLineId] = item;

                if (creatingCommand)
                {
                    // Registered only after a successful save, under each offline id it produced,
                    // so that later commands in the same genome can find it.
                    createdItems[genome + offlineItemId] = item;
                    if (offlineItemId2 != 0)
                    {
                        createdItems[genome + offlineItemId2] = item;
                    }
                }

                // Listeners hear of the item only after it is saved and stored in logLines.
                if (ItemAdded != null) ItemAdded(item);
            }
        }    

        // returns the genome in which a command occurs - ie person, institution, relation etc
        internal string getGenomeOfCommand(XmlDocument command)
        {
            string commandName = getCommandName(command);
            if (commandName == "SaveBooking" || commandName == "CreateBooking" || commandName == "RemoveBooking") return "booking";
            if (commandName == "SaveParent" || commandName == "CreateParent" || commandName == "RemoveParent") return "parent";
            if (commandName == "AddResultsToIntervention" || commandName == "AddJournalEntry" || commandName == "SetDiagStatus" || commandName == "AddJournalNoteToDiag") return "journal";
            if (commandName == "CreateEntityRelation" || commandName == "RemoveEntityRelation" || commandName == "SaveEntityRelation") return "relation";
            if (commandName == "SaveChild") return "child";
            if (commandName == "SaveChildDetails") return "childdetails";
                
            return "other";
        }

        /// <summary>
        /// Only these five names produce ids that later commands may refer to; both
        /// interceptCommand and loadLogItems use this test to fill createdItems.
        /// </summary>
        internal bool isCreatingCommand(XmlDocument command)
        {
            string commandName = getCommandName(command);
            string[] creatingCommands = {"CreateBooking", "CreateParent", "AddResultsToIntervention", "AddJournalEntry", "CreateEntityRelation"};
            if (Array.IndexOf(creatingCommands, commandName) < 0) return false;
            return true;
        }

        /// <summary>
        /// Commands with any other name pass through interceptCommand without being logged.
        /// </summary>
        internal bool isInterceptableCommand(XmlDocument command)
        {
            string commandName = getCommandName(command);
            string[] interceptableCommands = { "SaveChild", "SaveChildDetails", "SaveBooking", "CreateBooking", "RemoveBooking", 
                                                 "SaveParent", "CreateParent", "RemoveParent", "AddResultsToIntervention", 
                                                 "AddJournalEntry", "SaveGroup", "SaveInstitution", "SaveClass", "CreateEntityRelation",
                                                 "SaveEntityRelation", "RemoveEntityRelation", "SetDiagStatus", "AddJournalNoteToDiag"
            };
            if (Array.IndexOf(interceptableCommands, commandName) >= 0) return true;
            return false;
         
        }

        /// <summary>
        /// The command name is the text of the first command element anywhere in the document; a
        /// document without one makes InnerText fail on a null node.
        /// </summary>
        internal string getCommandName(XmlDocument command)
        {
            return command.SelectSingleNode("//command").InnerText;
        }

        /// <summary>
        /// Returns a copy sorted by line id through CompareTo. That is the order in which items
        /// were logged, and an item can only depend on an item with a lower id.
        /// </summary>
        public PlaybackLogItem[] getPlaybackLogItems()
        {
            ArrayList temp = new ArrayList(logLines.Values);
            temp.Sort();
            return (PlaybackLogItem[])temp.ToArray(typeof(PlaybackLogItem));
        }

        /// <summary>
        /// Changes the status in memory, writes the item file and raises ItemStatusChanged. If any
        /// of these throws, including a listener, the old status is put back in memory and the
        /// exception is logged rather than passed on.
        /// </summary>
        public void setItemStatus(PlaybackLogItem item, enumPlaybackStatus status)
        {
            enumPlaybackStatus oldStatus = item.Status;
            try
            {
                item.setStatus(status);
                saveLogItem(item);

                if (ItemStatusChanged != null) ItemStatusChanged(item);
            }
            catch (Exception e)
            {
                // if exception was thrown, the status change did not succeed
                // so we ensure that the old state is restored
                log.Fatal("Setting item status failed. Old status restored.", e);
                item.setStatus(oldStatus);
            }
        }

        /// <summary>
        /// Same pattern for the last error, without raising an event.
        /// </summary>
        public void setItemLastError(PlaybackLogItem item, string lastError)
        {
            string old = item.LastError;
            try
            {
                item.setLastError(lastError);
                saveLogItem(item);
            }
            catch (Exception e)
            {
                log.Fatal("Setting item last errors failed. Old error restored.", e);
                item.setLastError(old);
            }
        }

        /// <summary>
        /// Only Pending items are sent; items with any other status return without change.
        /// Replaying in getPlaybackLogItems order means each dependency has already been tried
        /// before the items that rely on it.
        /// </summary>
        public void playbackCommand(PlaybackLogItem item, XMLRequest serverLink)
        {
            if (log.IsDebugEnabled) log.DebugFormat("Playing back item {0} to server {1}", item, serverLink);
            
            if (item.Status == enumPlaybackStatus.Pending)
            {
                // try to play this logitem back to the server and retrieve any reponse

                XmlDocument xd = new XmlDocument();
                // The stored body is parsed into a fresh document, so the changes below leave the
                // stored XmlData with its ### placeholder.
                xd.LoadXml(item.XmlData);

                // det er nødvendigt at konvertere item afhængigheder til online afhængigheder
                // under afspilning til serveren
                if (item.DependsOn > 0)
                {
                    // The earlier item must have reached Success, because only then does it hold
                    // online ids; otherwise this item becomes SkippedBySystem and is never sent.
                    PlaybackLogItem pli = (PlaybackLogItem)logLines[item.DependsOn];

                    if (pli.Status != enumPlaybackStatus.Success)
                    {
                        // dependant item was not successfully loaded, so this item is invalid and needs to be skipped
                        setItemStatus(item, enumPlaybackStatus.SkippedBySystem);
                        return;
                    }
                    replaceOfflineWithOnlineReference(xd, pli);
                }

                ServerInterface.RequestContext requestContext = new PrireRel.Data.ServerInterface.RequestContext(getFactoryObject(xd), true);             
                
                try
                {
                   // For creating commands, the server's ids are read the same way
                   // interceptCommand read the local ones and are stored as online ids, which
                   // dependent items later put in place of their placeholder.
                   PrireRel.Data.Interfaces.IServerResponseParser response =  serverLink.DoRequest(xd, requestContext);
                    DataObject dataObject = response.DataObjects[0];
                    if (isCreatingCommand(xd))
                    {
                        int id;
                        int id2 = 0;
                        if (getCommandName(xd) == "AddJournalEntry")
                        {
                            id = int.Parse(dataObject.Items["diagGepjId"].ToString());
                            string interItemStr = dataObject.Items["interventGepjId"].ToString();
                            if ((interItemStr != null) && (interItemStr != "") && (interItemStr != "0"))
                            {
                                id2 = int.Parse(interItemStr);
                            }
                        }
                        else
                            id = int.Parse(dataObject.UniqueKey);

                        item.setOnlineResultId(id);
                        if (id2 != 0) item.setOnlineResultId2(id2);
                    }
                    
                    setItemStatus(item, enumPlaybackStatus.Success);
                    saveLogItem(item);
                }
                catch (Exception e)
                {
                    // Any exception from the request or from reading its result marks the item
                    // Failed, with the exception message as its last error; nothing is rethrown,
                    // so playback of later items can continue.
                    log.Error("Error during save of item " + item, e);
                    item.setLastError(e.Message);
                    setItemStatus(item, enumPlaybackStatus.Failed);
                    saveLogItem(item);
                }
            }
        }

        /// <summary>
        /// Writes the dependency's online id into the element that interceptCommand set to ###.
        /// AddResultsToIntervention takes the second online id, the intervention id from
        /// AddJournalEntry; AddJournalNoteToDiag takes the first, the diagnosis id; other commands
        /// use the element named by getIdAttribute.
        /// </summary>
        private void replaceOfflineWithOnlineReference(XmlDocument xd, PlaybackLogItem pli)
        {
            string commandName = getCommandName(xd);
            string idString;
            switch (commandName)
            {
                case "AddResultsToIntervention":
                    idString = "interventionId"; // (supposed to be replaced with actual item)";
                    xd.SelectSingleNode("//" + idString).InnerText = "" + pli.OnlineResultId2;
                    break;
                case "AddJournalNoteToDiag":
                    idString = "diagGepjId"; // (supposed to be replaced with actual item)";
                    xd.SelectSingleNode("//" + idString).InnerText = "" + pli.OnlineResultId;
                    break;
                default:
                    idString = getIdAttribute(getGenomeOfCommand(xd)); // (supposed to be replaced with actual item)";
                    xd.SelectSingleNode("//" + idString).InnerText = "" + pli.OnlineResultId;
                    break;
            }
        }

        /// <summary>
        /// Maps a genome to the element that holds its entity id; child and childdetails share
        /// childId, journal throws NotSupportedException, and unknown genomes yield other.
        /// </summary>
        private string getIdAttribute(string genome)
        {
            switch (genome)
            {
                case "booking" : return "bookingId";
                case "relation" : return "entityRelationId";
                case "child" : return "childId";
                case "childdetails" : return "childId";
                case "parent" : return "parentId";
                case "journal" : throw new NotSupportedException("Not implemented yet");
            }
            return "other";
        }

        /// <summary>
        /// saveLogItem : internal method used to save a logItem to the file system
        /// </summary>
        /// <param name="item">the item to be saved</param>
        internal void saveLogItem(PlaybackLogItem item)
        {
            // Writes one file per item, named by its line id and rewritten in full on every
            // change. XmlData goes in as raw inner XML so it stays a nested element tree, the
            // status is stored as its int value with the enum name in an XML comment, and the last
            // error sits in a CDATA section. The timestamp is written in the current culture's
            // date format and read back with DateTime.Parse.
            string filename = getLogFileName(item.PlaybackLogLineId);

            XmlDocument xd = new XmlDocument();
            XmlElement root = xd.CreateElement(XML_TAG_ROOT);
            xd.AppendChild(root);

            XmlElement element = xd.CreateElement(XML_TAG_ID);
            element.InnerText = "" + item.PlaybackLogLineId;
            root.AppendChild(element);

            element = xd.CreateElement(XML_TAG_OFFLINE_RESULT);
            element.InnerText = "" + item.OfflineResultId;
            root.AppendChild(element);

            element = xd.CreateElement(XML_TAG_ONLINE_RESULT);
            element.InnerText = "" + item.OnlineResultId;
            root.AppendChild(element);

            element = xd.CreateElement(XML_TAG_OFFLINE_RESULT2);
            element.InnerText = "" + item.OfflineResultId2;
            root.AppendChild(element);

            element = xd.CreateElement(XML_TAG_ONLINE_RESULT2);
            element.InnerText = "" + item.OnlineResultId2;
            root.AppendChild(element);

            element = xd.CreateElement(XML_TAG_DEPENDS_ON);
            element.InnerText = "" + item.DependsOn;
            root.AppendChild(element);

            element = xd.CreateElement(XML_TAG_MESSAGE);
            element.InnerText = (item.Message == null ? "" : item.Message);
            root.AppendChild(element);

            element = xd.CreateElement(XML_TAG_XMLDATA);
            element.InnerXml = item.XmlData;
            root.AppendChild(element);

            element = xd.CreateElement(XML_TAG_TIMESTAMP);
            element.InnerText = "" + item.Timestamp;
            root.AppendChild(element);

            element = xd.CreateElement(XML_TAG_STATUS);
            element.InnerText = "" + (int)item.Status;
            root.AppendChild(element);
            XmlComment comment = xd.CreateComment(" Status text: " + item.Status);
            element.AppendChild(comment);

            element = xd.CreateElement(XML_TAG_LAST_ERROR);
            XmlCDataSection cdata = xd.CreateCDataSection(item.LastError);
            element.AppendChild(cdata);
            root.AppendChild(element);
            
            xd.Save(filename);
        }

        /// <summary>
        /// Initialize the log up - this procedure will read all existing log files
        /// from the data directory
        /// </summary>
        public void init()
        {
            // Clearing first makes a repeated call reload instead of adding to old entries; the
            // directory is created when missing, so a first run loads nothing.
            logLines.Clear();
            createdItems.Clear();

            if (!logDirectoryExists()) createLogDirectory();
            loadLogItems();
        }

        internal string getLogFileName(int playbackLogLineId)
        {
            string filename = "PL" + playbackLogLineId + ".log";
            filename = getLogDirectoryFileName() + "/" + filename;
            return filename;
        }

        private void loadLogItems()
        {
            // Loads PL1.log, PL2.log and so on until the first missing number, so a file after a
            // gap is never read; the loop goes no further than 99998.
            for (int i = 1; i < 99999; i++)  // 9nd jan 2005 : ændret fra 'do while' til 'for' - så er vi sikker på at komme ud af løkken
            {
                String filename = getLogFileName(i);
                if (log.IsDebugEnabled) log.DebugFormat("Looking to load {0}", filename);
                if (!File.Exists(filename))
                {
                    log.InfoFormat("LogItem {0} did not exist. Loading stopped.", i); 
                    return;
                }

                if (log.IsDebugEnabled) log.DebugFormat("{0} exists. Proceeding to load the file", filename);
                
                PlaybackLogItem item = loadLogItem(filename);

                // A file whose stored id differs from its number stops loading with
                // InvalidOperationException, because line ids serve as logLines keys and as
                // DependsOn targets.
                if (item.PlaybackLogLineId != i) throw new System.InvalidOperationException ("ID's of playback log and calculated id does not match.  Was : "+item.PlaybackLogLineId+"  Expected: "+i);

                XmlDocument xd = new XmlDocument();
                xd.LoadXml(item.XmlData);

                // Creating commands are put back into createdItems, so commands logged after a
                // restart can still depend on items from an earlier session.
                if (isCreatingCommand(xd))
                {
                    createdItems[getGenomeOfCommand(xd) + item.OfflineResultId] = item;
                    if (item.OfflineResultId2 != 0) createdItems[getGenomeOfCommand(xd) + item.OfflineResultId2] = item;
                }

                logLines[item.PlaybackLogLineId] = item;
            }
        }

        /// <summary>
        /// Every element except lastError must be present and must be numeric where it is parsed; a
        /// missing one fails on a null node, while a missing lastError falls back to an empty
        /// string. The status int is cast to the enum without a range check.
        /// </summary>
        internal PlaybackLogItem loadLogItem(String filename)
        {
            XmlDocument xd = new XmlDocument();

            xd.Load(filename);

            XmlNode root = xd.SelectSingleNode("/"+XML_TAG_ROOT);

            int playbackLogItemId = int.Parse(root.SelectSingleNode(XML_TAG_ID).InnerText);
            int offlineResultId = int.Parse(root.SelectSingleNode(XML_TAG_OFFLINE_RESULT).InnerText);
            int offlineResultId2 = int.Parse(root.SelectSingleNode(XML_TAG_OFFLINE_RESULT2).InnerText);
            int onlineResultId = int.Parse(root.SelectSingleNode(XML_TAG_ONLINE_RESULT).InnerText);
            int onlineResultId2 = int.Parse(root.SelectSingleNode(XML_TAG_ONLINE_RESULT2).InnerText);
            int dependsOn = int.Parse(root.SelectSingleNode(XML_TAG_DEPENDS_ON).InnerText);
            String message = root.SelectSingleNode(XML_TAG_MESSAGE).InnerText;
            String xmlData = root.SelectSingleNode(XML_TAG_XMLDATA).InnerXml;
            String timestampString = root.SelectSingleNode(XML_TAG_TIMESTAMP).InnerText;
            DateTime timestamp = DateTime.Parse(timestampString);
            int statusInt = int.Parse(root.SelectSingleNode(XML_TAG_STATUS).InnerText);
            enumPlaybackStatus status = (enumPlaybackStatus)statusInt;
            String lastError = "";
            XmlNode lastErrorNode = root.SelectSingleNode(XML_TAG_LAST_ERROR);
            if (lastErrorNode != null) lastError = lastErrorNode.InnerText;
            
            if (log.IsDebugEnabled) log.DebugFormat (" Log loaded. playbackLogItemId {0}, offlineResultId {1}, onlineResultId {2}, dependsOn {3}, message {4}, xmlData {5}, datetime {6}, status {7} ", playbackLogItemId, offlineResultId, onlineResultId, dependsOn, message, xmlData, timestamp, status);

            PlaybackLogItem item = new PlaybackLogItem (playbackLogItemId, timestamp, status, message, onlineResultId, offlineResultId, dependsOn, xmlData, lastError, onlineResultId2, offlineResultId2);
            
            return item;
        }

        /// <summary>
        /// internal helper metod used to create the log directory that holds the playback log files
        /// </summary>
        internal void createLogDirectory()
        {
            Directory.CreateDirectory(getLogDirectoryFileName());
        }

        /// <summary>
        /// Virtual, so a subclass can place the log elsewhere; by default it is a playbackLog
        /// folder next to the running executable.
        /// </summary>
        internal virtual string getLogDirectoryFileName()
        {
            string currentDirLocation = Path.GetDirectoryName(Application.ExecutablePath);
            currentDirLocation += "/playbackLog";
            
            return currentDirLocation;
        }

        internal bool logDirectoryExists()
        {
            string currentDirLocation = getLogDirectoryFileName();
        		if (log.IsDebugEnabled)
        	{
        		log.DebugFormat("Checking if log directory {0} exists : {1} ", currentDirLocation , Directory.Exists(currentDirLocation));	
        	}
            // Only the directory's existence decides the result; logExists relies on this, so an
            // empty directory still counts as a log.
            if (Directory.Exists(currentDirLocation)) return true;
            return false;
        }

        /// <summary>
        /// destroy will erase the entire playbacklog
        /// </summary>
        public void destroy()
        {
            // Nothing is deleted unless every file in the directory starts with PL; a single other
            // file raises NotSupportedException and leaves all files in place. The in-memory
            // tables are not cleared here.
            if (logDirectoryExists()) 
            {
                bool invalidFilesFound = false;
                foreach (string filename in Directory.GetFiles(getLogDirectoryFileName()))
                {
                    string onlyname = Path.GetFileName(filename);
                    if (!onlyname.StartsWith("PL") && !".." .Equals(onlyname) && !".".Equals(onlyname) )
                    {
                        log.ErrorFormat("Unknown file found in the log directory : {0}. This will cause things to break. Delete file manually, and try again", onlyname);
                        invalidFilesFound = true;
                    }
                }
                if (invalidFilesFound)
                {
                    throw new NotSupportedException("At least one unexpected file was seen in the playback log directory. Make sure you don't manually add or rename files in this directory. You will have to clean it up and try again. ");                     
                }
                else 
                {
                    foreach (string filename in Directory.GetFiles(getLogDirectoryFileName()))
                    {
                        if (Path.GetFileName(filename).StartsWith("PL")) File.Delete(filename);    

                    }
                    // The directory is removed only after its PL files have been deleted, so it
                    // must hold nothing else by then.
                    Directory.Delete(getLogDirectoryFileName());
                }
            }
        }

        public bool logExists()
        {
            return logDirectoryExists();
        }
        /// <summary>
        /// Raised by interceptCommand after an item is saved and stored.
        /// </summary>
        public event ItemAddedDelegate ItemAdded;
        /// <summary>
        /// Raised by setItemStatus after the new status is saved.
        /// </summary>
        public event ItemStatusChangedDelegate ItemStatusChanged;
        #endregion
    }
}
