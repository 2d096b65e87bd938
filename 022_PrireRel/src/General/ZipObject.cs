/*
 * Holds one zip code record in the base DataObject item table, a numeric zipId and a city name,
 * with zipId as its single key and zip as its XML entity tag.
 */
using System;

using PrireRel.Data;

namespace PrireRel.General
{
	/// <summary>
	/// Summary description for ZipObject.
	/// </summary>
	public class ZipObject : DataObject
	{
		public const string XMLTAG_ENTITY = "zip";
		public const string ITEM_ZIP_ID = "zipId";
		public const string ITEM_CITY = "city";

		public ZipObject()
		{			
		}

		[DatabaseField("zipId")]
		public int ZipId
		{
			get { return GetItemInteger(ITEM_ZIP_ID); }
			set { this.Items[ITEM_ZIP_ID] = value; }
		}

		[DatabaseField("city")]
		public string City
		{
			get { return (string)this.Items[ITEM_CITY]; }
			set { this.Items[ITEM_CITY] = value; }
		}

		public override string[] KeyTags
		{
			get { return new string[] { ITEM_ZIP_ID }; }
		}

		override public string UniqueKey
		{
			get { return ZipId.ToString(); }
			// Parses the key text as an integer, so "8000" sets ZipId to 8000, while text that is
			// not a number throws.
			set { ZipId = Int32.Parse(value); }
		}

		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}
	}
}
