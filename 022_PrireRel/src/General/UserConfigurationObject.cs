using System;
using PrireRel;
using PrireRel.Data;

namespace PrireRel.General
{
	/// <summary>
	/// Data storage object for user configuration.
	/// Shall not be added to datamanager but be read and written separately
	/// </summary>
	public class UserConfigurationObject:DataObject
	{
		public UserConfigurationObject()
		{
		}

		public const string XMLTAG_ENTITY = "userConfiguration";
		public const string ITEM_USER_ID = "userId";
		public const string ITEM_CONFIGURATION = "configuration";
		/// <summary>
		/// UserId is the key; Int32.Parse throws on text that is not a number.
		/// </summary>
		public override string UniqueKey
		{
			get{return UserId.ToString();}
			set{UserId = Int32.Parse(value);}

		}
		public override string[] KeyTags{get{return new string[]{ITEM_USER_ID};}}

		/// <summary>
		/// Tag for XML communication
		/// </summary>
		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}

		#region properties
		[DatabaseField(ITEM_USER_ID)]
		public int UserId
		{
			get{return (int)Items[ITEM_USER_ID];}
			set{Items[ITEM_USER_ID] = value;}
		}

		[DatabaseField(ITEM_CONFIGURATION)]
		public string Configuration
		{
			// Using "as" makes an unset configuration read as null instead of throwing.
			get{return Items[ITEM_CONFIGURATION] as string;}
			set{Items[ITEM_CONFIGURATION] = value;}
		}
		#endregion
	}
}
