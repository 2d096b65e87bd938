namespace PrireRel.General.SchemaData
{
	/// <summary>
	/// Specify criteria for getting a complete schema from database.
	/// </summary>
	public class SchemaDataCriteria : SchemaDataObject
	{
		/// <summary>
		/// Default constructor
		/// </summary>
		public SchemaDataCriteria() 
			:base()
		{
		}
	}
}
