using CrystalDecisions.CrystalReports.Engine;

namespace PrireRel.ObdeRa.Print.Reports.Journal.PreSchoolSightHearing
{
/// <summary>
/// Typed wrapper over the PreSchoolHearing.rpt layout, made by CachedPreSchoolHearing.
/// </summary>
public class PreSchoolHearing : ReportClass
{
	public PreSchoolHearing() {}
	
	public override string ResourceName 
	{
		get
		{
			return "PreSchoolHearing.rpt";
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
			return "PrireRel.ObdeRa.Print.Reports.Journal.PreSchoolSightHearing.PreSchoolHearing.rpt";
		}
		set
		{
			// do nothing
		}
	}
}
}
