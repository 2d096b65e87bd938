/*
 * Binds the embedded PreSchoolQuestion.rpt layout to a typed Crystal Reports document. The
 * resource name properties tell the ReportClass base which embedded report to load. The section
 * properties give named access to that report's sections by position. Every setter discards its
 * value, so the loaded resource and generator flag cannot be changed at run time.
 */
using System.ComponentModel;
using System.Resources;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.ReportSource;
using CrystalDecisions.Shared;

namespace PrireRel.ObdeRa.Print.Reports.Journal.PreSchoolQuestion
{
public class PreSchoolQuestion : ReportClass
{
	public PreSchoolQuestion() {}
	
	public override string ResourceName 
	{
		get
		{
			return "PreSchoolQuestion.rpt";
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
			// This must equal the manifest name of the embedded .rpt, which is built from the
			// namespace plus the file name. Moving or renaming either one without updating this
			// string leaves the base class unable to find the report.
			return "PrireRel.ObdeRa.Print.Reports.Journal.PreSchoolQuestion.PreSchoolQuestion.rpt";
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
			// Each section property indexes ReportDefinition.Sections directly, so indices 0 to 8
			// must follow the section order saved in the .rpt. Adding or removing a section in the
			// designer shifts every later index.
			return ReportDefinition.Sections[0];
		}
	}	

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section PageHeaderSection1
	{
		get
		{
			return ReportDefinition.Sections[1];
		}
	}	

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection22
	{
		get
		{
			return ReportDefinition.Sections[2];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection23
	{
		get
		{
			// The five detail sections fill indices 2 to 6 in a row; the numbers in their names
			// are labels only.
			return ReportDefinition.Sections[3];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection24
	{
		get
		{
			return ReportDefinition.Sections[4];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection25
	{
		get
		{
			return ReportDefinition.Sections[5];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section DetailSection26
	{
		get
		{
			return ReportDefinition.Sections[6];
		}
	}

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section ReportFooterSection1
	{
		get
		{
			// The report footer at index 7 comes before the page footer at 8, which is the last
			// index this class reads.
			return ReportDefinition.Sections[7];
		}
	}	

	[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
	public Section PageFooterSection1
	{
		get
		{
			return ReportDefinition.Sections[8];
		}
	}	
}


}
