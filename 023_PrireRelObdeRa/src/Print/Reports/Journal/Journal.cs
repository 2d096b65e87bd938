/*
 * Makes an embedded report layout available as a typed report class, and pairs it with a component
 * that hands out new instances for report caching. Journal sets the resource names that the base
 * ReportClass uses to find its layout. It also maps each band of that layout to a named property
 * by the band's position in ReportDefinition.Sections. CachedJournal implements ICachedReport with
 * fixed values whose setters ignore writes, and its CreateReport builds a fresh Journal that
 * carries the component's Site. The layout's band order must match the indexes used here, or each
 * property returns a different band.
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

namespace PrireRel.ObdeRa.Print.Reports.Journal {
	/// <summary>
	/// The class adds only resource names and section accessors; the rest of its behaviour is
	/// inherited from ReportClass.
	/// </summary>
	public class Journal : CrystalDecisions.CrystalReports.Engine.ReportClass {
       public Journal() {}

		/// <summary>
		/// Short file name of the layout. The setter discards assignments, so the value stays fixed
		/// whatever a caller or designer writes.
		/// </summary>
		public override string ResourceName {
            get { return "Journal.rpt"; }
            set { /*do nothing*/}
		}
		/// <summary>
		/// Fixed at true, and writes are ignored like the other overrides here.
		/// </summary>
		public override bool NewGenerator {
            get { return true; }
            set { /*do nothing*/}
		}
		/// <summary>
		/// Namespace-qualified resource name: the namespace PrireRel.ObdeRa.Print.Reports.Journal,
		/// a dot and Journal.rpt together give this string. Renaming the namespace or moving the
		/// .rpt file means this literal has to be changed to keep matching the embedded resource's
		/// actual name.
		/// </summary>
		public override string FullResourceName {
            get { return "PrireRel.ObdeRa.Print.Reports.Journal.Journal.rpt"; }
            set { /*do nothing*/}
		}
		/// <summary>
		/// Each section property is hidden from the property grid and from designer code
		/// serialization. Each returns the band at a fixed position in ReportDefinition.Sections;
		/// index 0 is the report header and index 1 the page header.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section ReportHeaderSection1 {
			get {
				return ReportDefinition.Sections[0];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section PageHeaderSection1 {
			get {
				return ReportDefinition.Sections[1];
			}
		}
		/// <summary>
		/// Detail bands take indexes 2 through 43, 42 bands in all, in the layout's own order.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSectionBasicInfo {
			get {
				return ReportDefinition.Sections[2];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSectionParents {
			get {
				return ReportDefinition.Sections[3];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSectionSiblings {
			get {
				return ReportDefinition.Sections[4];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSectionEducationAndWork {
			get {
				return ReportDefinition.Sections[5];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSectionInstitution {
			get {
				return ReportDefinition.Sections[6];
			}
		}
		/// <summary>
		/// The numbers in these names do not follow the index: DetailSection2 reads index 7 and
		/// DetailSection10 reads index 8. To find a band, go by the index in its getter, not by its
		/// name.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection2 {
			get {
				return ReportDefinition.Sections[7];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection10 {
			get {
				return ReportDefinition.Sections[8];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection11 {
			get {
				return ReportDefinition.Sections[9];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection12 {
			get {
				return ReportDefinition.Sections[10];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection30 {
			get {
				return ReportDefinition.Sections[11];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection14 {
			get {
				return ReportDefinition.Sections[12];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection13 {
			get {
				return ReportDefinition.Sections[13];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection16 {
			get {
				return ReportDefinition.Sections[14];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection17 {
			get {
				return ReportDefinition.Sections[15];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection18 {
			get {
				return ReportDefinition.Sections[16];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection21 {
			get {
				return ReportDefinition.Sections[17];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection22 {
			get {
				return ReportDefinition.Sections[18];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection23 {
			get {
				return ReportDefinition.Sections[19];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection24 {
			get {
				return ReportDefinition.Sections[20];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection19 {
			get {
				return ReportDefinition.Sections[21];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection26 {
			get {
				return ReportDefinition.Sections[22];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection20 {
			get {
				return ReportDefinition.Sections[23];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection27 {
			get {
				return ReportDefinition.Sections[24];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection28 {
			get {
				return ReportDefinition.Sections[25];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSectionIndlæggelser {
			get {
				return ReportDefinition.Sections[26];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection15 {
			get {
				return ReportDefinition.Sections[27];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection29 {
			get {
				return ReportDefinition.Sections[28];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection34 {
			get {
				return ReportDefinition.Sections[29];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSectionMaternityVisit {
			get {
				return ReportDefinition.Sections[30];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSectionEstabVisit {
			get {
				return ReportDefinition.Sections[31];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection33 {
			get {
				return ReportDefinition.Sections[32];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection9 {
			get {
				return ReportDefinition.Sections[33];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection32 {
			get {
				return ReportDefinition.Sections[34];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection35 {
			get {
				return ReportDefinition.Sections[35];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection1 {
			get {
				return ReportDefinition.Sections[36];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection3 {
			get {
				return ReportDefinition.Sections[37];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection38 {
			get {
				return ReportDefinition.Sections[38];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection40 {
			get {
				return ReportDefinition.Sections[39];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection39 {
			get {
				return ReportDefinition.Sections[40];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection31 {
			get {
				return ReportDefinition.Sections[41];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection5 {
			get {
				return ReportDefinition.Sections[42];
			}
		}
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section DetailSection25 {
			get {
				return ReportDefinition.Sections[43];
			}
		}
		/// <summary>
		/// The report footer sits at index 44, straight after the last detail band at 43.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section ReportFooterSection1 {
			get {
				return ReportDefinition.Sections[44];
			}
		}
		/// <summary>
		/// The page footer is read from the last index, 45, so these properties cover 46 positions,
		/// 0 through 45.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Section PageFooterSection1 {
			get {
				return ReportDefinition.Sections[45];
			}
		}
	}
	
	
	/// <summary>
	/// The toolbox icon is the report.bmp resource, looked up against the assembly of
	/// ExportOptions. The class derives from Component so it can be placed on a designer surface,
	/// and implements ICachedReport so callers can get report instances and caching settings from
	/// it.
	/// </summary>
	[ToolboxBitmapAttribute(typeof(CrystalDecisions.Shared.ExportOptions), "report.bmp")]
	public class CachedJournal : System.ComponentModel.Component, ICachedReport {
		public CachedJournal() {
		}

		/// <summary>
		/// Reports that caching is allowed. The setter is empty, so assigning false has no effect
		/// and the getter keeps returning true.
		/// </summary>
		[Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]	
		public virtual bool IsCacheable
		{
			get { return true; }
			set {  }
		}
		
		/// <summary>
		/// Fixed at false, so this report does not declare its database logon information as
		/// shareable; assignments are dropped.
		/// </summary>
		[Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool ShareDBLogonInfo
		{
			get { return false; }
			set {  }
		}
		
		/// <summary>
		/// The timeout comes from the shared CachedReportConstants.DEFAULT_TIMEOUT. Because the
		/// setter is empty, no per-instance timeout can be set here.
		/// </summary>
		[Browsable(false),DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual TimeSpan CacheTimeOut
		{
			get { return CachedReportConstants.DEFAULT_TIMEOUT; }
			set {  }
		}

		/// <summary>
		/// Builds a new Journal on every call rather than reusing one. It copies this component's
		/// Site into the report so both sit in the same container; a component with no Site passes
		/// null along.
		/// </summary>
		public virtual ReportDocument CreateReport() {
			Journal rpt = new Journal();
			rpt.Site = Site;
			return rpt;
		}

		/// <summary>
		/// Returning null supplies no custom cache key, so requests that differ only in their
		/// RequestContext get no separate key from this method.
		/// </summary>
		public virtual string GetCustomizedCacheKey(RequestContext request) {
			return null;
		}
	}
}
