/*
 * Binds the embedded PreSchoolSightHearingNoSubReports.rpt layout to a typed Crystal Reports
 * document, through resource names the ReportClass base uses to load it. It shares its namespace
 * with PreSchoolSightHearing and several of that class's section names, but exposes fourteen
 * sections (indices 0 to 13). Every setter ignores its value.
 */
using System.ComponentModel;
using System.Resources;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.ReportSource;
using CrystalDecisions.Shared;

namespace PrireRel.ObdeRa.Print.Reports.Journal.PreSchoolSightHearing
{
public class PreSchoolSightHearingNoSubReports : ReportClass
{
	public PreSchoolSightHearingNoSubReports() {}
	
	public override string ResourceName 
	{
		get
		{
			return "PreSchoolSightHearingNoSubReports.rpt";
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
			// This name differs from PreSchoolSightHearing's only in the file name. Both must
			// match their embedded files exactly, or the wrong layout or none is loaded.
			return "PrireRel.ObdeRa.Print.Reports.Journal.PreSchoolSightHearing.PreSchoolSightHearingNoSubReports.rpt";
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
			// Each property reads ReportDefinition.Sections by position, so the indices must
			// follow the section order saved in this .rpt, not the order of the subreport version.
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
			// DetailSection27 and DetailSection28 keep indices 2 and 3, the same as in
			// PreSchoolSightHearing.
			return ReportDefinition.Sections[3];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection1
	{
		get
		{
			// Indices 4, 5 and 6 hold DetailSection1, DetailSection4 and DetailSection3, so the
			// numbers in the names do not follow the indices.
			return ReportDefinition.Sections[4];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection4
	{
		get
		{
			return ReportDefinition.Sections[5];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection3
	{
		get
		{
			return ReportDefinition.Sections[6];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection30
	{
		get
		{
			// Same-named properties do not share indices across the two classes. DetailSection30
			// is index 7 here but 5 in PreSchoolSightHearing, so code written against one class
			// must not assume the other's positions.
			return ReportDefinition.Sections[7];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection7
	{
		get
		{
			return ReportDefinition.Sections[8];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection6
	{
		get
		{
			return ReportDefinition.Sections[9];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection5
	{
		get
		{
			return ReportDefinition.Sections[10];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection32
	{
		get
		{
			// DetailSection32 moves from index 7 in the subreport version to 11 here. The page
			// footer likewise moves from 9 to 13 because four more detail sections come first.
			return ReportDefinition.Sections[11];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section ReportFooterSection1
	{
		get
		{
			return ReportDefinition.Sections[12];
		}
	}	

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section PageFooterSection1
	{
		get
		{
			// Index 13 is the last section read here, so the .rpt must define at least fourteen
			// sections.
			return ReportDefinition.Sections[13];
		}
	}	
}


}
