/*
 * Builds list-view rows for health chart entries by walking the column headers in order and
 * emitting one cell per header, matched on lowercased header text. The illness format reads an
 * IllnessWrapper from the item's Tag and fills Text and sub-items. The list format reads a
 * HealthChartListViewItemWrapper and hands parallel display strings and values to
 * CleverListViewItem.Populate. The wrapper reduces illnesses and hospitalisations to a child, a
 * date and a description, and derives age from the child's Cpr and that date.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;

using PrireRel.Framework;
using PrireRel.Controls;

using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.BM.HealthChart;

namespace PrireRel.ObdeRa.Child.UI.HealthChart
{
	public class HealthChartIllnessViewFormat : ListViewFormat
	{
		public HealthChartIllnessViewFormat()
		{
		}

		public override void Populate(CleverListViewItem CLVI)
		{
			JournalSchemaHealthChartDataObject.IllnessWrapper ill = (JournalSchemaHealthChartDataObject.IllnessWrapper)CLVI.Tag;

			ArrayList a = new ArrayList();

			foreach(ColumnHeader colHeader in this.ColumnHeaders)
			{
                // The "diagnose" and "kontrol dato" columns get fixed text rather than values from
                // ill.
                if(colHeader.Text.ToLower() == "diagnose")
				{
					a.Add("Diagnose");
				}
				else if(colHeader.Text.ToLower() == "beskrivelse")
				{
					a.Add(ill.Description);
				}
				else if(colHeader.Text.ToLower() == "dato")
				{
					a.Add(ill.DiagnoseDate.ToString("dd-MM-yyyy"));
				}
				else if(colHeader.Text.ToLower() == "kontrol dato")
				{
					a.Add("KontrolDato");
				}
			}

			// The first matched column becomes the item text and the rest become sub-items, so at
			// least one header must match or a[0] throws.
			CLVI.Text = (string)a[0];
			a.RemoveAt(0);

			CLVI.SubItems.AddRange((string[])a.ToArray(typeof(string)));
		}
	}


	public class HealthChartListViewFormat : ListViewFormat
	{
        public override void Populate(CleverListViewItem CLVI)
        {
            HealthChartListViewItemWrapper WP = (HealthChartListViewItemWrapper)CLVI.Tag;
			
            List<string> stringList = new List<string>();
            // This list runs parallel to stringList with one entry per header, e.g. the Date
            // column stores the DateTime while its text is dd-MM-yyyy.
            List<object> objectList = new List<object>();            

            foreach (ColumnHeader colHeader in this.ColumnHeaders)
            {
				switch (colHeader.Text.ToLower())
				{
					case "dato":
						stringList.Add(WP.Date.ToString("dd-MM-yyyy"));
						objectList.Add(WP.Date);
						break;
					case "alder":
						stringList.Add(WP.AgeString);
						objectList.Add(WP.Age);
						break;
					case "beskrivelse":
						stringList.Add(WP.Description);
						objectList.Add(WP.Description);
						break;
					case "årsag":
						stringList.Add(WP.Description);
						objectList.Add(WP.Description);
						break;
                    // An unmatched header still gets a "?" cell, which keeps later cells under
                    // their own columns.
                    default:
						stringList.Add("?");
						objectList.Add("?");
						break;
				}               
            }

            CLVI.Populate(stringList, objectList);
        }
    }

	public class HealthChartListViewItemWrapper
	{
		public string AgeString
		{
			get
			{
				return AgeCalculator.AgeToString(this.Child.Cpr, this.Date);
			}
		}
		/// <summary>
		/// This is recomputed on every read from Cpr and Date rather than stored.
		/// </summary>
		public long Age
		{
			get
			{
				return AgeCalculator.CalcAge(this.Child.Cpr, this.Date);
			}
		}

		public ChildObject	Child {get;set;}
		public DateTime		Date {get;set;}
		public string		Description {get;set;}

        public HealthChartListViewItemWrapper(ChildObject child, DateTime date, string description)
		{
			this.Child		= child;
			this.Description= description;
			this.Date		= date;
		}

		public HealthChartListViewItemWrapper(ChildObject child, JournalSchemaHealthChartDataObject.IllnessWrapper ill) : 
			this(child, ill.DiagnoseDate, ill.Description)
		{
		}

		/// <summary>
		/// For a hospitalisation, the Diagnose text serves as the description.
		/// </summary>
		public HealthChartListViewItemWrapper(ChildObject child, JournalSchemaHealthChartDataObject.HospitalisationWrapper hos) : 
			this(child, hos.HospitalisationDate, hos.Diagnose)
		{
		}
	}

}
