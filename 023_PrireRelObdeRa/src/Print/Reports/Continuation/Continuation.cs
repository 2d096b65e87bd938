using CrystalDecisions.CrystalReports.Engine;

namespace PrireRel.ObdeRa.Print.Reports.Continuation
{
/// <summary>
/// Typed wrapper over the Continuation.rpt layout, made by CachedContinuation.
/// </summary>
public class Continuation : ReportClass
{
	public Continuation() {}
	
	public override string ResourceName 
	{
		get
		{
			return "Continuation.rpt";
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
			return "PrireRel.ObdeRa.Print.Reports.Continuation.Continuation.rpt";
		}
		set
		{
			// do nothing
		}
	}
}
}
