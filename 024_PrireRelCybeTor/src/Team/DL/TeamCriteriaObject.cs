namespace PrireRel.CybeTor.Team.DL
{
	/// <summary>
	/// Summary description for TeamCriteriaObject.
	/// </summary>
	public class TeamCriteriaObject: PrireRel.CybeTor.Team.DL.TeamObject
	{
		/// <summary>
		/// Same shape as the record object; only the element name differs, and it must match what
		/// the server expects for team searches.
		/// </summary>
		public override string EntityTag()
		{
			return "tSTeamCriteria";
		}
	}
} //end namespace PrireRel.CybeTor.Team.DL
