using CrystalDecisions.CrystalReports.Engine;

namespace PrireRel.ObdeRa.Print.Reports.Activity
{
/// <summary>
/// Typed wrapper over the Besoegsbrev.rpt layout, made by CachedBesoegsbrev.
/// </summary>
public class Besoegsbrev : ReportClass
{
	public Besoegsbrev() {}
	
	public override string ResourceName 
	{
		get
		{
			return "Besoegsbrev.rpt";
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
			return "PrireRel.ObdeRa.Print.Reports.Activity.Besoegsbrev.rpt";
		}
		set
		{
			// do nothing
		}
	}
}
}
