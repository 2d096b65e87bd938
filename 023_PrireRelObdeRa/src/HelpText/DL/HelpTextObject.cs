using System;
using PrireRel.Data;

namespace PrireRel.HelpText.DL
{
	/// <summary>
	/// A help text shown as a tooltip on one control of one window. Name is the window's function
	/// id and the control's name joined by a dot, e.g. "F13210.textBoxName".
	/// </summary>
	public class HelpTextObject : DataObject
	{
		public const String XMLTAG_ENTITY = "helpText";

		public const string ITEM_HELP_TEXT_ID = "helpTextId";
		public const string ITEM_NAME = "name";
		public const string ITEM_DESCRIPTION = "description";
		public const string ITEM_TEXT = "text";

		public HelpTextObject()
		{
		}

		[DatabaseField("helpTextId")]
		public int HelpTextId
		{
			get { return (int)this.Items[ITEM_HELP_TEXT_ID]; }
			set { this.Items[ITEM_HELP_TEXT_ID] = value; }
		}

		[DatabaseField("name")]
		public string Name
		{
			get { return (string)this.Items[ITEM_NAME]; }
			set { this.Items[ITEM_NAME] = value; }
		}

		[DatabaseField("description")]
		public string Description
		{
			get { return (string)this.Items[ITEM_DESCRIPTION]; }
			set { this.Items[ITEM_DESCRIPTION] = value; }
		}

		[DatabaseField("text")]
		public string Text
		{
			get { return (string)this.Items[ITEM_TEXT]; }
			set { this.Items[ITEM_TEXT] = value; }
		}

		public override string UniqueKey
		{
			get { return this.Items[ITEM_HELP_TEXT_ID].ToString(); }
			set { this.Items[ITEM_HELP_TEXT_ID] = int.Parse(value); }
		}

		public override String EntityTag()
		{
			return XMLTAG_ENTITY;
		}

		public override string[] KeyTags
		{
			get { return new string[] { ITEM_HELP_TEXT_ID }; }
		}
	}
}
