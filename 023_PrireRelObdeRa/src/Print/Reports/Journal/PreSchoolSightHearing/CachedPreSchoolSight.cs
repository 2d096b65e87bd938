/*
 * Hands out PreSchoolSight reports through ICachedReport, with caching on, database logon sharing
 * off and the timeout taken from CachedReportConstants.DEFAULT_TIMEOUT. Every setter discards
 * writes, so these values stay fixed.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Resources;
using System.Xml.Serialization;
using CrystalDecisions.Shared;
using CrystalDecisions.ReportSource;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Windows.Forms;

namespace PrireRel.ObdeRa.Print.Reports.Journal.PreSchoolSightHearing {
	[ToolboxBitmapAttribute(typeof(CrystalDecisions.Shared.ExportOptions), "report.bmp")]
	public class CachedPreSchoolSight : System.ComponentModel.Component, ICachedReport {
		public CachedPreSchoolSight() {
		}

		[Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]	
		public virtual bool IsCacheable
		{
			get { return true; }
			set {  }
		}
		
		[Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool ShareDBLogonInfo
		{
			get { return false; }
			set {  }
		}
		
		[Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual TimeSpan CacheTimeOut
		{
			get { return CachedReportConstants.DEFAULT_TIMEOUT; }
			set {  }
		}

		/// <summary>
		/// Creates a new PreSchoolSight on each call and copies this component's Site into it; when
		/// the component is not sited, null is passed along.
		/// </summary>
		public virtual ReportDocument CreateReport() {
			PreSchoolSight rpt = new PreSchoolSight();
			rpt.Site = Site;
			return rpt;
		}

		/// <summary>
		/// No custom cache key is supplied; null is returned whatever the request.
		/// </summary>
		public virtual string GetCustomizedCacheKey(RequestContext request) {
			return null;
		}
	}
}
