namespace PrireRel.CybeTor.Team.DL
{
	/// <summary>
	/// Summary description for TeamRelationCriteriaObject.
	/// </summary>
	public class TeamRelationCriteriaObject: PrireRel.CybeTor.Team.DL.TeamRelationObject
	{
		/// <summary>
		/// The relation criteria element differs from the record element only by its suffix, which
		/// marks the search filter.
		/// </summary>
		public override string EntityTag()
		{
			return "tSStudentTeamRelationCriteria";
		}
	}
} //end namespace PrireRel.CybeTor.Team.DL
