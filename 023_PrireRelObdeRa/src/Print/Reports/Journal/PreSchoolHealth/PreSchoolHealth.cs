using CrystalDecisions.CrystalReports.Engine;

namespace PrireRel.ObdeRa.Print.Reports.Journal.PreSchoolHealth
{
/// <summary>
/// Typed wrapper over the PreSchoolHealth.rpt layout, made by CachedPreSchoolHealth.
/// </summary>
public class PreSchoolHealth : ReportClass
{
	public PreSchoolHealth() {}
	
	public override string ResourceName 
	{
		get
		{
			return "PreSchoolHealth.rpt";
		}
		set
		{
			// do nothing
		}
	}
	
	public override bool NewGenerator
	{
		get
		{
			return true;
		}
		set
		{
			// do nothing
		}
	}
	
	public override string FullResourceName 
	{
		get
		{
			// Must match the embedded resource path exactly, or the report cannot be found.
			return "PrireRel.ObdeRa.Print.Reports.Journal.PreSchoolHealth.PreSchoolHealth.rpt";
		}
		set
		{
			// do nothing
		}
	}
}
}
