namespace PrireRel.ObdeRa.Relation.DL
{
	/// <summary>
	/// A dataobject representing a entity relation criteria.
	/// </summary>
	/// <seealso cref="EntityRelationDataManager"/>
	public class EntityRelationCriteriaObject : EntityRelationObject
	{
		/// <summary>
		/// Tag of the xml-element where the data of this object is represented.
		/// </summary>
		public static string XMLTAG_ENTITY_CRIT = "entityRelationCriteria"; //NOI18N
	
		/// <summary>
		/// Returns the xml-tag of the xml-element where the data of this object is represented.
		/// </summary>
		/// <returns></returns>
		public override string EntityTag()
		{
			// Criteria objects are written under their own tag, so the storage layer can tell
			// search criteria apart from the relation records they select.
			return XMLTAG_ENTITY_CRIT;
		}
	}
}
