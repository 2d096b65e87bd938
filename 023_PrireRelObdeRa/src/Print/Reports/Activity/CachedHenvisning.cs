/*
 * Cache wrapper for the Henvisning report. It reports itself as cacheable with no shared database
 * logon and the common default timeout, and it discards any value written to those properties.
 */
#region Using Directives

using System.ComponentModel;
using System;
using System.Drawing;
using CrystalDecisions.ReportSource;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;

#endregion

namespace PrireRel.ObdeRa.Print.Reports.Activity {
    [ToolboxBitmap(typeof(ExportOptions), "report.bmp"),]
    public class CachedHenvisning : Component, ICachedReport {
        public CachedHenvisning() {
        }

        #region ICachedReport Members

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsCacheable { get { return true; } set { } }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ShareDBLogonInfo { get { return false; } set { } }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual TimeSpan CacheTimeOut { get { return CachedReportConstants.DEFAULT_TIMEOUT; } set { } }

        /// <summary>
        /// Each call returns a new Henvisning instance that carries over this component's Site.
        /// </summary>
        public virtual ReportDocument CreateReport() {
            Henvisning rpt = new Henvisning();
            rpt.Site = this.Site;
            return rpt;
        }

        /// <summary>
        /// No custom key is built; the result is always null.
        /// </summary>
        public virtual string GetCustomizedCacheKey(RequestContext request) {
            string key = null;
            return key;
        }

        #endregion
    }
}
