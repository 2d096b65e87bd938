/*
 * Holds one server log entry, a level string and a message, stored in the base class's Items under
 * the logType and logMsg tags.
 */
using PrireRel.Data;

namespace PrireRel.General
{
	public class ServerLogObject:DataObject
	{
		public const string XMLTAG_ENTITY = "serverlog";
		public const string ITEM_LOGTYPE = "logType";
		public const string ITEM_LOGMSG = "logMsg";

		public ServerLogObject()
		{
		}

		public ServerLogObject(string LogType,string LogMsg)
		{
			this.LogType = LogType;
			this.LogMsg = LogMsg;
		}

		/// <summary>
		/// The message doubles as the unique key, so two entries with the same text share a key
		/// whatever their level.
		/// </summary>
		public override string UniqueKey
		{
			get{return LogMsg;}
			set{LogMsg = value;}
		}

		/// <summary>
		/// Tag for specificering of eBase data definition
		/// </summary>
		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}
		#region properties

		[DatabaseField(ITEM_LOGTYPE)]
		public string LogType
		{
			get{ return (string)Items[ITEM_LOGTYPE];}
			set{Items[ITEM_LOGTYPE] = value;}
		}

		[DatabaseField(ITEM_LOGMSG)]
		public string LogMsg
		{
			get{return (string)Items[ITEM_LOGMSG];}
			set{Items[ITEM_LOGMSG] = value;}
		}
		/// <summary>
		/// Matches UniqueKey: the message is the only key tag.
		/// </summary>
		public override string[] KeyTags
		{
			get { return new string[] { ITEM_LOGMSG };}
		}

		#endregion
	}
}
