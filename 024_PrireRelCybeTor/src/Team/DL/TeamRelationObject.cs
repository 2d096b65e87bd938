/*
 * Record linking a team and a dentist by id, stored in the inherited Items collection under the
 * tag constants and keyed by its own teamRelationId rather than by either linked id.
 */
using System;
using PrireRel.Data;

namespace PrireRel.CybeTor.Team.DL
{
	/// <summary>
	/// Summary description for TeamRelationObject.
	/// </summary>
	public class TeamRelationObject : PrireRel.Data.DataObject
	{
		public const string ITEM_TEAM_ID = "teamId";
		public const string ITEM_DENTIST_ID = "dentistId";
		public const string ITEM_TEAM_RELATION_ID = "teamRelationId";

		[DataObject.DatabaseFieldAttribute(ITEM_TEAM_ID)]
		public Int32 TeamId
		{
			// Each getter unboxes the stored value, so the entry must hold an Int32.
			get { return (Int32)Items[ITEM_TEAM_ID]; }
			set { Items[ITEM_TEAM_ID] = value; }
		}
		[DataObject.DatabaseFieldAttribute(ITEM_DENTIST_ID)]
		public Int32 DentistId
		{
			get { return (Int32)Items[ITEM_DENTIST_ID]; }
			set { Items[ITEM_DENTIST_ID] = value; }
		}
		[DataObject.DatabaseFieldAttribute(ITEM_TEAM_RELATION_ID)]
		public Int32 TeamRelationId
		{
			get { return (Int32)Items[ITEM_TEAM_RELATION_ID]; }
			set { Items[ITEM_TEAM_RELATION_ID] = value; }
		}

		override public string UniqueKey
		{
			get { return Items[ITEM_TEAM_RELATION_ID].ToString(); }
			// Parsing in the setter keeps the key entry an Int32, so the TeamRelationId getter can
			// unbox it.
			set { Items[ITEM_TEAM_RELATION_ID] = Int32.Parse(value); }
		}

		override public string EntityTag()
		{
			return "tSStudentTeamRelation";
		}

		override public string[] KeyTags
		{
			get
			{
				string[] keyTagArray =
					{
						ITEM_TEAM_RELATION_ID
					};

				return keyTagArray;
			}
		}

    }//end class
} //end namespace PrireRel.CybeTor.Team.DL
