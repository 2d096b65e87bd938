/*
 * Holds one height measurement with its date, its note and the ResultItem it is stored in. It
 * converts to and from ResultItem and sorts by measurement date.
 */
using System;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.UI.GrowthChart.ChartGenerators
{
	/// <summary>
	/// 
	/// </summary>
	public class GrowthChartDataObject : IComparable
	{
		private string _note;
		private DateTime _measurementDate;
		private double _HeightInCm;
        private ResultItem _resultItem;

		public GrowthChartDataObject()
		{
		}
		
		public string Note
		{
			get {
				return this._note;
			}
			set {
				this._note = value;
			}
		}
		
		public ResultItem ResultItem
		{
			get {
				return this._resultItem;
			}
			set {
				this._resultItem = value;
			}
		}
		
		public DateTime MeasurementDate
		{
			get {
				return this._measurementDate;
			}
			set {
				this._measurementDate = value;
			}
		}

		public double  HeightInCm
		{
			get {
				return this._HeightInCm;
			}
			set {
				this._HeightInCm = value;
			}
		}
	
		/// <summary>
		/// 
		/// </summary>
		/// <param name="obj"></param>
		/// <returns></returns>
		public int CompareTo(object obj)
		{
			// Only MeasurementDate is compared, so two measurements on the same day compare as
			// equal. Passing an object of another type throws InvalidCastException.
			GrowthChartDataObject other = (GrowthChartDataObject) obj;
			return this.MeasurementDate.CompareTo(other.MeasurementDate);
		}

        public static GrowthChartDataObject FromResult(ResultItem ri)
        {
            // Only result items with code "TMTDJA" convert; any other item gives null, which
            // LoadData skips. A missing height stays 0, and a missing date stays
            // DateTime.MinValue.
            if (ri.SKSCode.Equals("TMTDJA"))
            {
                GrowthChartDataObject o = new GrowthChartDataObject();
                o.ResultItem = ri;
                double? d = ri.getDoubleValue("TMTDJA001");
                if (d.HasValue)
                {
                    o.HeightInCm = (double)d;
                }
                DateTime? t = ri.getDateValue("TMTDJA002");
                if (t.HasValue)
                {
                    o.MeasurementDate = (DateTime)t;
                }
                return o;
            }
            return null;
        }

        public static ResultItem CreateResultItem(GrowthChartDataObject o, ContinuationBusinessManager cbm, InterventionItem intervention)
        {
            // Edit is called first. The item is then created, filled, attached to the intervention
            // and given its status before Commit, so all of it is saved in that single commit.
            cbm.Edit();
            ResultItem ri = cbm.createResultItem("TMTDJA");
            ri.addDouble("TMTDJA001", o.HeightInCm);
            ri.addDate("TMTDJA002", o.MeasurementDate);
                        
            //add resultitem to intervention
            intervention.Results.Add( ri );
            ri.Status.SKScode = "TMTABD01";
            cbm.Commit();
            return ri;
        }
    }
}
