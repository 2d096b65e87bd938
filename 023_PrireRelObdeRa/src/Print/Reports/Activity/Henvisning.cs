using CrystalDecisions.CrystalReports.Engine;

namespace PrireRel.ObdeRa.Print.Reports.Activity
{
/// <summary>
/// Typed wrapper over the Henvisning.rpt layout, made by CachedHenvisning.
/// </summary>
public class Henvisning : ReportClass
{
	public Henvisning() {}
	
	public override string ResourceName 
	{
		get
		{
			return "Henvisning.rpt";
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
			return "PrireRel.ObdeRa.Print.Reports.Activity.Henvisning.rpt";
		}
		set
		{
			// do nothing
		}
	}
}
}
