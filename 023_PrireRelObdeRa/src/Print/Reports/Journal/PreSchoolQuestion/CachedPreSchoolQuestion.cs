/*
 * Supplies a caching Crystal Reports source with PreSchoolQuestion report documents. CreateReport
 * returns a new report on each call. The fixed property values keep the report cacheable with
 * database logon details unshared, and expire cached copies after the library's default timeout.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Resources;
using CrystalDecisions.CrystalReports.Engine;

using CrystalDecisions.Shared;
using CrystalDecisions.ReportSource;

namespace PrireRel.ObdeRa.Print.Reports.Journal.PreSchoolQuestion
{

[ToolboxBitmap(typeof(ExportOptions), "report.bmp")]
public class CachedPreSchoolQuestion : Component, ICachedReport
{
	public CachedPreSchoolQuestion()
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
			// Returns false whatever was assigned, so logon details given to one cached report are
			// not shared with other users of it.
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
		PreSchoolQuestion rpt = new PreSchoolQuestion();
		// The report takes over this component's site, which is null when the component is
		// unsited.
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
