namespace PrireRel.General
{
	/// <summary>
	/// Criteria class; it inherits every field of DentistObject.
	/// </summary>
	public class DentistCriteria : DentistObject
	{
		public DentistCriteria(){}
	}
}
