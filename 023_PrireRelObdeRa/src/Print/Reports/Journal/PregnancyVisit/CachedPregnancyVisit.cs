/*
 * Supplies a caching Crystal Reports source with PregnancyVisit report documents. CreateReport
 * makes a new report on each call. The fixed property values mark it as cacheable, keep database
 * logon details unshared, and expire cached copies after the library's default timeout.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Resources;
using CrystalDecisions.CrystalReports.Engine;

using CrystalDecisions.Shared;
using CrystalDecisions.ReportSource;

namespace PrireRel.ObdeRa.Print.Reports.Journal.PregnancyVisit
{

[ToolboxBitmap(typeof(ExportOptions), "report.bmp")]
public class CachedPregnancyVisit : Component, ICachedReport
{
	public CachedPregnancyVisit()
	{
	}
	
	[Browsable(false)]
	[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public virtual bool IsCacheable 
	{
		get
		{
			return true;
		}
		// Assignments are ignored, so the getter always answers true and the designer cannot
		// disable caching.
		set
		{
			// do nothing
		}
	}
	
	[Browsable(false)]
	[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public virtual bool ShareDBLogonInfo
	{
		get
		{
			return false;
		}
		set
		{
			// do nothing
		}
	}
	
	[Browsable(false)]
	[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public virtual TimeSpan CacheTimeOut
	{
		get
		{
			return CachedReportConstants.DEFAULT_TIMEOUT;
		}
		set
		{
			// do nothing
		}
	}

	public virtual ReportDocument CreateReport()
	{
        PregnancyVisit rpt = new PregnancyVisit();
		// Passes this component's site on to the report; the value is null for an unsited
		// component.
		rpt.Site = Site;	
		return rpt;
	}

	public virtual string GetCustomizedCacheKey(RequestContext request)
	{
		// The default cache key
		// To return a different cache key, return that string here.
		return null;
	}
}


}
