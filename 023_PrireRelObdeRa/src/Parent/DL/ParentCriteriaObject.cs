using System;
using PrireRel.Data;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Parent.DL
{
	public class ParentCriteriaObject : ParentObject
	{
		/// <summary>
		/// Criteria are sent under their own tag even though this class inherits every item of
		/// ParentObject.
		/// </summary>
		public const string XMLTAG_ENTITY2 = "parentCriteria";

		/// <summary>
		/// Item name for criteria matching more than one person.
		/// </summary>
		public const String ITEM_MULTI_PERSON = "multiPerson";

		/// <summary>
		/// Constructs a new ParentCriteriaObject.
		/// </summary>
		public ParentCriteriaObject()
		{
		}

		/// <summary>
		/// Returns the XML tag for this object.
		/// </summary>
		public override string EntityTag() 
		{ 
			return XMLTAG_ENTITY2; 
		}

	}
}
