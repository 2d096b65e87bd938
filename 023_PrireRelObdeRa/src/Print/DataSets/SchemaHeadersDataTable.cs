using System.Data;

namespace PrireRel.ObdeRa.Print.DataSets
{
	/// <summary>
	/// Container styr på hvilke headersID som skal være kolonne dele i Helbredsopsummeringen
	/// </summary>
	public class SchemaHeadersDataTable : DataTable
	{
		/// <summary>
		/// Default constructor definerer kolonner i tabellen
		/// </summary>
		public SchemaHeadersDataTable() : base("SchemaHeaders")
		{
			// The four header columns are only defined here; no rows are added, so the filler must
			// add rows before printing.
			Columns.Add("A¹", typeof(string));
			Columns.Add("B¹", typeof(string));
			Columns.Add("C¹", typeof(string));
			Columns.Add("D¹", typeof(string));
		}
	}
}
