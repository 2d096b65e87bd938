/*
 * Cache wrapper that lets the report cache create Continuation reports. Its cache settings are
 * fixed: always cacheable, database logon info never shared, and the timeout taken from
 * CachedReportConstants. The setters are empty, so assignments made by a designer or by code have
 * no effect.
 */
#region Using Directives 

using System.ComponentModel;
using System;
using System.Drawing;
using CrystalDecisions.ReportSource;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;

#endregion

namespace PrireRel.ObdeRa.Print.Reports.Continuation
{
    [ToolboxBitmap(typeof(ExportOptions), "report.bmp"),
    ]
    public class CachedContinuation : Component, ICachedReport
    {
        public CachedContinuation()
        {
        }

        #region ICachedReport Members

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsCacheable
        {
            get
            {
                return true;
            }
            // Intentionally empty, so IsCacheable stays true whatever is assigned.
            set
            {
            }
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ShareDBLogonInfo
        {
            get
            {
                return false;
            }
            set
            {
            }
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual TimeSpan CacheTimeOut
        {
            get
            {
                return CachedReportConstants.DEFAULT_TIMEOUT;
            }
            set
            {
            }
        }

        /// <summary>
        /// Returns a new Continuation report for each request and passes this component's Site on
        /// to it.
        /// </summary>
        public virtual ReportDocument CreateReport()
        {
            Continuation rpt = new Continuation();
            rpt.Site = this.Site;
            return rpt;
        }

        /// <summary>
        /// Always null; the key does not vary with the request.
        /// </summary>
        public virtual string GetCustomizedCacheKey(RequestContext request)
        {
            string key = null;

            return key;
        }

        #endregion
    }
}
