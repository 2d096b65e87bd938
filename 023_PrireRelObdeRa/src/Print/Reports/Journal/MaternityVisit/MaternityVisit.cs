using CrystalDecisions.CrystalReports.Engine;

namespace PrireRel.ObdeRa.Print.Reports.Journal.MaternityVisit
{
/// <summary>
/// Typed wrapper over the MaternityVisit.rpt layout, made by CachedMaternityVisit.
/// </summary>
public class MaternityVisit : ReportClass
{
	public MaternityVisit() {}
	
	public override string ResourceName 
	{
		get
		{
			return "MaternityVisit.rpt";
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
			return "PrireRel.ObdeRa.Print.Reports.Journal.MaternityVisit.MaternityVisit.rpt";
		}
		set
		{
			// do nothing
		}
	}
}
}
