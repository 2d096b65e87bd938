using CrystalDecisions.CrystalReports.Engine;

namespace PrireRel.ObdeRa.Print.Reports.Journal.PregnancyVisit
{
/// <summary>
/// Typed wrapper over the PregnancyVisit.rpt layout, made by CachedPregnancyVisit.
/// </summary>
public class PregnancyVisit : ReportClass
{
	public PregnancyVisit() {}
	
	public override string ResourceName 
	{
		get
		{
			return "PregnancyVisit.rpt";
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
			return "PrireRel.ObdeRa.Print.Reports.Journal.PregnancyVisit.PregnancyVisit.rpt";
		}
		set
		{
			// do nothing
		}
	}
}
}
