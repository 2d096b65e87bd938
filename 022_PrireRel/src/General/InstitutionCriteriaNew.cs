namespace PrireRel.General
{
	using PrireRel.Data;

	/// <summary>
	/// Represents a criteria for searching for Institutions.
	/// </summary>
	public class InstitutionCriteriaNew : InstitutionObject
	{
		/// <summary>
		/// Constructs an InstitutionCriteriaNew
		/// </summary>
		public InstitutionCriteriaNew()
		{
		}
	}
}
