using CrystalDecisions.CrystalReports.Engine;

namespace PrireRel.ObdeRa.Print.Reports.Journal.TwoToThreeMonthVisit
{
/// <summary>
/// Typed wrapper over the TwoToThreeMonthVisit.rpt layout, made by CachedTwoToThreeMonthVisit.
/// </summary>
public class TwoToThreeMonthVisit : ReportClass
{
	public TwoToThreeMonthVisit() {}
	
	public override string ResourceName 
	{
		get
		{
			return "TwoToThreeMonthVisit.rpt";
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
			return "PrireRel.ObdeRa.Print.Reports.Journal.TwoToThreeMonthVisit.TwoToThreeMonthVisit.rpt";
		}
		set
		{
			// do nothing
		}
	}
}
}
