/*
 * Team record whose values live in the inherited Items collection under the tag constants, with
 * typed properties wrapping each entry and the team id serving as key.
 */
using System;
using PrireRel.Data;

namespace PrireRel.CybeTor.Team.DL
{
	/// <summary>
	/// Summary description for TeamObject.
	/// </summary>
	public class TeamObject : PrireRel.Data.DataObject
	{
		public const string ITEM_TEAM_ID = "teamId";
		public const string ITEM_TEAM_NAME = "teamName";

		[DataObject.DatabaseFieldAttribute(ITEM_TEAM_NAME)]
		public String TeamName
		{
			get { return (String)Items[ITEM_TEAM_NAME]; }
			set { Items[ITEM_TEAM_NAME] = value; }
		}
		[DataObject.DatabaseFieldAttribute(ITEM_TEAM_ID)]
		public Int32 TeamId
		{
			get { return (Int32)Items[ITEM_TEAM_ID]; }
			set { Items[ITEM_TEAM_ID] = value; }
		}

		override public string UniqueKey
		{
			// The key is the team id as text; the setter parses it back, so non-numeric text
			// throws FormatException.
			get { return Items[ITEM_TEAM_ID].ToString(); }
			set { Items[ITEM_TEAM_ID] = Int32.Parse(value); }
		}

		override public string EntityTag()
		{
			return "tSTeam";
		}

		override public string[] KeyTags
		{
			get
			{
				string[] keyTagArray =
					{
						ITEM_TEAM_ID
					};

				return keyTagArray;
			}
		}

    }//end class
} //end namespace PrireRel.CybeTor.Team.DL
