using CrystalDecisions.CrystalReports.Engine;

namespace PrireRel.ObdeRa.Print.Reports.Journal.PreSchoolSightHearing
{
/// <summary>
/// Typed wrapper over the PreSchoolSight.rpt layout, made by CachedPreSchoolSight.
/// </summary>
public class PreSchoolSight : ReportClass
{
	public PreSchoolSight() {}
	
	public override string ResourceName 
	{
		get
		{
			return "PreSchoolSight.rpt";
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
			return "PrireRel.ObdeRa.Print.Reports.Journal.PreSchoolSightHearing.PreSchoolSight.rpt";
		}
		set
		{
			// do nothing
		}
	}
}
}
