/*
 * Binds the embedded PreSchoolSightHearing.rpt layout to a typed Crystal Reports document. The
 * resource name properties let the ReportClass base load that report. The section properties
 * expose its ten sections by index. Every setter ignores its value, so the resource cannot be
 * redirected once compiled.
 */
using System.ComponentModel;
using System.Resources;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.ReportSource;
using CrystalDecisions.Shared;

namespace PrireRel.ObdeRa.Print.Reports.Journal.PreSchoolSightHearing
{
public class PreSchoolSightHearing : ReportClass
{
	public PreSchoolSightHearing() {}
	
	public override string ResourceName 
	{
		get
		{
			return "PreSchoolSightHearing.rpt";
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
			// This must match the manifest name of the embedded file, which is namespace plus file
			// name; a mismatch leaves the base class unable to load the report.
			return "PrireRel.ObdeRa.Print.Reports.Journal.PreSchoolSightHearing.PreSchoolSightHearing.rpt";
		}
		set
		{
			// do nothing
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section ReportHeaderSection1
	{
		get
		{
			return ReportDefinition.Sections[0];
		}
	}	

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section PageHeaderSection1
	{
		get
		{
			// Indices 0 to 9 must follow the section order stored in the .rpt; inserting a section
			// there moves every later property onto the wrong section.
			return ReportDefinition.Sections[1];
		}
	}	

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection27
	{
		get
		{
			return ReportDefinition.Sections[2];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection28
	{
		get
		{
			return ReportDefinition.Sections[3];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection2
	{
		get
		{
			// DetailSection2 sits at index 4, between DetailSection28 and DetailSection30, so only
			// the index, not the number in a name, gives a section's position.
			return ReportDefinition.Sections[4];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection30
	{
		get
		{
			return ReportDefinition.Sections[5];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection31
	{
		get
		{
			return ReportDefinition.Sections[6];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection32
	{
		get
		{
			return ReportDefinition.Sections[7];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section ReportFooterSection1
	{
		get
		{
			return ReportDefinition.Sections[8];
		}
	}	

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section PageFooterSection1
	{
		get
		{
			// Index 9 is the highest this class reads, so the .rpt must define at least ten
			// sections.
			return ReportDefinition.Sections[9];
		}
	}	
}


}
