/*
 * Supplies a caching Crystal Reports source with the version of PreSchoolSightHearing that has
 * subreports. CreateReport makes a new report on each call. Its fixed property values keep the
 * report cacheable, keep database logon details unshared, and use the library's default timeout.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Resources;
using CrystalDecisions.CrystalReports.Engine;

using CrystalDecisions.Shared;
using CrystalDecisions.ReportSource;

namespace PrireRel.ObdeRa.Print.Reports.Journal.PreSchoolSightHearing
{

[ToolboxBitmap(typeof(ExportOptions), "report.bmp")]
public class CachedPreSchoolSightHearing : Component, ICachedReport
{
	public CachedPreSchoolSightHearing()
	{
	}
	
	[Browsable(false)]
	[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public virtual bool IsCacheable 
	{
		get
		{
			// Assignments are dropped, so this report stays cacheable whatever a caller or
			// designer sets.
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
		PreSchoolSightHearing rpt = new PreSchoolSightHearing();
		// Copies this component's site to the report; an unsited component passes null.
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
