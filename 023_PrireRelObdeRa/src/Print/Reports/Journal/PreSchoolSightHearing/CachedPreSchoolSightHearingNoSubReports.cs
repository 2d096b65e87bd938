/*
 * Supplies a caching Crystal Reports source with PreSchoolSightHearingNoSubReports documents, the
 * alternative layout of the sight and hearing report. CreateReport returns a new report on each
 * call. The fixed property values mark it cacheable, keep database logon details unshared, and use
 * the library's default timeout.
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
public class CachedPreSchoolSightHearingNoSubReports : Component, ICachedReport
{
	public CachedPreSchoolSightHearingNoSubReports()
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
		// This builds the no-subreport class, not PreSchoolSightHearing, so the two cached sources
		// yield different layouts.
		PreSchoolSightHearingNoSubReports rpt = new PreSchoolSightHearingNoSubReports();
		// Hands over this component's site, which is null if it was never sited.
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
