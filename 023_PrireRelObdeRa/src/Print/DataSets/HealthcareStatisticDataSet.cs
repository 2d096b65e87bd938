/*
 * Builds and fills a two-table ADO.NET DataSet. One table holds a row of integer counts under
 * four-digit column names; the other holds a row of the selection criteria those counts were
 * produced for, so a print layer can bind to both. The constructor only creates the empty schema;
 * callers then fill it through the static methods, which look the tables up by name in whatever
 * DataSet they receive. DataSetPopulate writes every statistic from a ChildStatisticResult into a
 * fresh row in one call. DataSetPopulateOLD instead fills the same row one group per call and
 * needs the group-1 call first, because only that call creates the row.
 * DataSetPopulateCriteriaInfo adds the criteria row on its own, replacing empty filter strings
 * with "Alle".
 */
using System.Data;
using PrireRel.ObdeRa.Child.BM.ChildStatistic;

namespace PrireRel.ObdeRa.Print.DataSets
{
	/// <summary>
	/// A DataSet subclass whose only behaviour is its schema. Instances are handed to the static
	/// populate methods, which accept any DataSet that contains tables named "HealthCareStatistic"
	/// and "HealthCareCriteria", not only this type.
	/// </summary>
	public class HealthcareStatisticDataSet : DataSet
	{
		/// <summary>
		/// Passing "HealthCareStatistic" to the base constructor sets the DataSetName, which
		/// happens to equal the statistics table's name. The two are separate identifiers, and the
		/// populate methods use only the table name.
		/// </summary>
		public HealthcareStatisticDataSet() : base("HealthCareStatistic")
		{
			// The statistics table is added first, so it sits at Tables[0] and the criteria table
			// at Tables[1]. The populate methods look tables up by name, so this order matters
			// only to code that indexes tables by position.
			Tables.Add(CreateDataTable());
			// No constraints or DataRelation connect this table to the statistics table; the two
			// are filled independently.
			Tables.Add(CreateCriteriaTabel());
		}

		/// <summary>
		/// Each statistic column name is a two-digit group number followed by a two-digit position
		/// within the group; for example, group 29 position 7 gives "2907". DataSetPopulateOLD
		/// relies on this by writing Data[i] of group SP into the column made of SP as two digits
		/// plus i as two digits. Groups have 1, 3, 4, 5, 7 or 14 columns. Every column, "Key"
		/// included, is typed int and has no default value, so any column a populate call does not
		/// assign stays DBNull.
		/// </summary>
		private static DataTable CreateDataTable()
		{
			// Columns are stored in declaration order, not numeric order: "2800" and "3000" come
			// before "0200", and "2900" comes before "0900". Code that reads columns by ordinal
			// instead of by name must follow this list.
			var table = new DataTable("HealthCareStatistic")
			{
				Columns =
				{
					{"Key", typeof (int)},
					{"0100", typeof (int)},
					{"2800", typeof (int)},
					{"2801", typeof (int)},
					{"2802", typeof (int)},
					{"2803", typeof (int)},
					{"2804", typeof (int)},
					{"2805", typeof (int)},
					{"2806", typeof (int)},
					{"3000", typeof (int)},
					{"3001", typeof (int)},
					{"3002", typeof (int)},
					{"3003", typeof (int)},
					{"3004", typeof (int)},
					{"3005", typeof (int)},
					{"3006", typeof (int)},
					{"0200", typeof (int)},
					{"0201", typeof (int)},
					{"0202", typeof (int)},
					{"0203", typeof (int)},
					{"0204", typeof (int)},
					{"0205", typeof (int)},
					{"0206", typeof (int)},
					{"2600", typeof (int)},
					{"2601", typeof (int)},
					{"2602", typeof (int)},
					{"2603", typeof (int)},
					{"2604", typeof (int)},
					{"2605", typeof (int)},
					{"2606", typeof (int)},
					{"0300", typeof (int)},
					{"0301", typeof (int)},
					{"0302", typeof (int)},
					{"0303", typeof (int)},
					{"0304", typeof (int)},
					{"0305", typeof (int)},
					{"0306", typeof (int)},
					{"0400", typeof (int)},
					{"0401", typeof (int)},
					{"0402", typeof (int)},
					{"0403", typeof (int)},
					{"0404", typeof (int)},
					{"0405", typeof (int)},
					{"0406", typeof (int)},
					{"0500", typeof (int)},
					{"0501", typeof (int)},
					{"0502", typeof (int)},
					{"0503", typeof (int)},
					{"0504", typeof (int)},
					{"0505", typeof (int)},
					{"0506", typeof (int)},
					{"0600", typeof (int)},
					{"0601", typeof (int)},
					{"0602", typeof (int)},
					{"0603", typeof (int)},
					{"0604", typeof (int)},
					{"0605", typeof (int)},
					{"0606", typeof (int)},
					{"0700", typeof (int)},
					{"0800", typeof (int)},
					{"2900", typeof (int)},
					{"2901", typeof (int)},
					{"2902", typeof (int)},
					{"2903", typeof (int)},
					{"2904", typeof (int)},
					{"2905", typeof (int)},
					{"2906", typeof (int)},
					{"2907", typeof (int)},
					{"2908", typeof (int)},
					{"2909", typeof (int)},
					{"2910", typeof (int)},
					{"2911", typeof (int)},
					{"2912", typeof (int)},
					{"2913", typeof (int)},
					{"0900", typeof (int)},
					{"0901", typeof (int)},
					{"0902", typeof (int)},
					{"0903", typeof (int)},
					{"0904", typeof (int)},
					{"0905", typeof (int)},
					{"0906", typeof (int)},
					{"0907", typeof (int)},
					{"0908", typeof (int)},
					{"0909", typeof (int)},
					{"0910", typeof (int)},
					{"0911", typeof (int)},
					{"0912", typeof (int)},
					{"0913", typeof (int)},
					{"2700", typeof (int)},
					{"2701", typeof (int)},
					{"2702", typeof (int)},
					{"2703", typeof (int)},
					{"2704", typeof (int)},
					{"2705", typeof (int)},
					{"2706", typeof (int)},
					{"2707", typeof (int)},
					{"2708", typeof (int)},
					{"2709", typeof (int)},
					{"2710", typeof (int)},
					{"2711", typeof (int)},
					{"2712", typeof (int)},
					{"2713", typeof (int)},
					{"1000", typeof (int)},
					{"1001", typeof (int)},
					{"1002", typeof (int)},
					{"1003", typeof (int)},
					{"1004", typeof (int)},
					{"1005", typeof (int)},
					{"1006", typeof (int)},
					{"1007", typeof (int)},
					{"1008", typeof (int)},
					{"1009", typeof (int)},
					{"1010", typeof (int)},
					{"1011", typeof (int)},
					{"1012", typeof (int)},
					{"1013", typeof (int)},
					{"1100", typeof (int)},
					{"1101", typeof (int)},
					{"1102", typeof (int)},
					{"1103", typeof (int)},
					{"1104", typeof (int)},
					{"1105", typeof (int)},
					{"1106", typeof (int)},
					{"1107", typeof (int)},
					{"1108", typeof (int)},
					{"1109", typeof (int)},
					{"1110", typeof (int)},
					{"1111", typeof (int)},
					{"1112", typeof (int)},
					{"1113", typeof (int)},
					{"1200", typeof (int)},
					{"1201", typeof (int)},
					{"1202", typeof (int)},
					{"1203", typeof (int)},
					{"1204", typeof (int)},
					{"1205", typeof (int)},
					{"1206", typeof (int)},
					{"1207", typeof (int)},
					{"1208", typeof (int)},
					{"1209", typeof (int)},
					{"1210", typeof (int)},
					{"1211", typeof (int)},
					{"1212", typeof (int)},
					{"1213", typeof (int)},
					{"1300", typeof (int)},
					{"1301", typeof (int)},
					{"1302", typeof (int)},
					{"1303", typeof (int)},
					{"1304", typeof (int)},
					{"1305", typeof (int)},
					{"1306", typeof (int)},
					{"1307", typeof (int)},
					{"1308", typeof (int)},
					{"1309", typeof (int)},
					{"1310", typeof (int)},
					{"1311", typeof (int)},
					{"1312", typeof (int)},
					{"1313", typeof (int)},
					{"1400", typeof (int)},
					{"1401", typeof (int)},
					{"1402", typeof (int)},
					{"1403", typeof (int)},
					{"1404", typeof (int)},
					{"1500", typeof (int)},
					{"1501", typeof (int)},
					{"1502", typeof (int)},
					{"1503", typeof (int)},
					{"1504", typeof (int)},
					{"1600", typeof (int)},
					{"1601", typeof (int)},
					{"1602", typeof (int)},
					{"1603", typeof (int)},
					{"1604", typeof (int)},
					{"1700", typeof (int)},
					{"1701", typeof (int)},
					{"1702", typeof (int)},
					{"1800", typeof (int)},
					{"1801", typeof (int)},
					{"1802", typeof (int)},
					{"1900", typeof (int)},
					{"1901", typeof (int)},
					{"1902", typeof (int)},
					{"2000", typeof (int)},
					{"2001", typeof (int)},
					{"2002", typeof (int)},
					{"2003", typeof (int)},
					{"2100", typeof (int)},
					{"2101", typeof (int)},
					{"2102", typeof (int)},
					{"2103", typeof (int)},
					{"2200", typeof (int)},
					{"2201", typeof (int)},
					{"2202", typeof (int)},
					{"2203", typeof (int)},
					{"2300", typeof (int)},
					{"2301", typeof (int)},
					{"2302", typeof (int)},
					{"2303", typeof (int)},
					{"2400", typeof (int)},
					{"2401", typeof (int)},
					{"2402", typeof (int)},
					{"2403", typeof (int)},
					{"2500", typeof (int)},
					{"2501", typeof (int)},
					{"2502", typeof (int)},
					{"2503", typeof (int)},
				}};
			return table;
		}

		/// <summary>
		/// Holds the filter values the statistics were computed for. Apart from "Key", each column
		/// is added by name only and so gets the default DataColumn type, string.
		/// </summary>
		private static DataTable CreateCriteriaTabel()
		{
			// Only "Key" is typed explicitly, as int; the populate method writes the same value
			// 100 here that the statistics row uses.
			var table = new DataTable("HealthCareCriteria")
			{
				Columns =
				{
					{"Key", typeof (int)},
					{"from"},
					{"to"},
					{"countyNumber"},
					{"localArea"},
					{"district"},
					{"healthcarePerson"}
				}
			};
			return table;
		}

		/// <summary>
		/// Fills one group of statistic columns per call and takes values only from res[1].Data;
		/// res[0] and any later elements are never read. SP selects both the target group and how
		/// many Data entries are read. So res needs at least two elements, and res[1].Data must be
		/// at least as long as the group (for example 14 entries for SP 9), or the indexer throws.
		/// The DataSet passed in is changed in place and also returned.
		/// </summary>
		public static System.Data.DataSet DataSetPopulateOLD(PrireRel.ObdeRa.Child.DL.ChildStatisticResultObject[] res, System.Data.DataSet healthcare, int SP)
		{
			// The table is fetched by name. A DataSet without a "HealthCareStatistic" table yields
			// null here, and the row access below then throws.
			DataTable stattableDataTable = healthcare.Tables["HealthCareStatistic"];
			DataRow stattableDataRow;
			// Only SP 1 creates a row; every other SP writes into the first existing row. The SP 1
			// call must therefore come first on a given DataSet, or Rows[0] throws because the
			// table is still empty. Calling SP 1 again adds a second row, and later calls still
			// write only into the first.
			if (SP == 1)
			{
				// NewRow returns a detached row with this table's schema; it becomes part of the
				// table only through the Add in case 1.
				stattableDataRow = stattableDataTable.NewRow();
			}
			else
			{
				// The row at index 0 is already attached to the table, so the assignments below
				// change table data directly and need no further Add.
				stattableDataRow = stattableDataTable.Rows[0];
			}
			// An SP with no matching case, such as 0 or 31, writes nothing. The row lookup above
			// has still run, so with an empty table it has already thrown.
			switch (SP)
			{
				#region case 1
				case 1:
					// The key is always 100, the same value DataSetPopulate and
					// DataSetPopulateCriteriaInfo write. No DataRelation is declared, so nothing
					// enforces that the rows match.
					stattableDataRow["Key"] = 100;
					stattableDataRow["0100"] = res[1].Data[0];
					// The row is added after its values are set and only in this case; every other
					// case edits the row that this call attached.
					stattableDataTable.Rows.Add(stattableDataRow);
					break;
				#endregion

				#region case 28
				// Seven-value groups (28, 30, 2, 26, 3, 4, 5 and 6) map Data[0] to Data[6] onto
				// suffixes 00 to 06. For example, SP 26 puts Data[4] into "2604".
				case 28:
					stattableDataRow["2800"] = res[1].Data[0];
					stattableDataRow["2801"] = res[1].Data[1];
					stattableDataRow["2802"] = res[1].Data[2];
					stattableDataRow["2803"] = res[1].Data[3];
					stattableDataRow["2804"] = res[1].Data[4];
					stattableDataRow["2805"] = res[1].Data[5];
					stattableDataRow["2806"] = res[1].Data[6];
					break;
				#endregion

				#region case 30
				case 30:
					stattableDataRow["3000"] = res[1].Data[0];
					stattableDataRow["3001"] = res[1].Data[1];
					stattableDataRow["3002"] = res[1].Data[2];
					stattableDataRow["3003"] = res[1].Data[3];
					stattableDataRow["3004"] = res[1].Data[4];
					stattableDataRow["3005"] = res[1].Data[5];
					stattableDataRow["3006"] = res[1].Data[6];
					break;
				#endregion

				#region case 2
				case 2:
					stattableDataRow["0200"] = res[1].Data[0];
					stattableDataRow["0201"] = res[1].Data[1];
					stattableDataRow["0202"] = res[1].Data[2];
					stattableDataRow["0203"] = res[1].Data[3];
					stattableDataRow["0204"] = res[1].Data[4];
					stattableDataRow["0205"] = res[1].Data[5];
					stattableDataRow["0206"] = res[1].Data[6];
					break;
				#endregion

				#region case 26
				case 26:
					stattableDataRow["2600"] = res[1].Data[0];
					stattableDataRow["2601"] = res[1].Data[1];
					stattableDataRow["2602"] = res[1].Data[2];
					stattableDataRow["2603"] = res[1].Data[3];
					stattableDataRow["2604"] = res[1].Data[4];
					stattableDataRow["2605"] = res[1].Data[5];
					stattableDataRow["2606"] = res[1].Data[6];
					break;
				#endregion

				#region case 3
				case 3:
					stattableDataRow["0300"] = res[1].Data[0];
					stattableDataRow["0301"] = res[1].Data[1];
					stattableDataRow["0302"] = res[1].Data[2];
					stattableDataRow["0303"] = res[1].Data[3];
					stattableDataRow["0304"] = res[1].Data[4];
					stattableDataRow["0305"] = res[1].Data[5];
					stattableDataRow["0306"] = res[1].Data[6];
					break;
				#endregion

				#region case 4
				case 4:
					stattableDataRow["0400"] = res[1].Data[0];
					stattableDataRow["0401"] = res[1].Data[1];
					stattableDataRow["0402"] = res[1].Data[2];
					stattableDataRow["0403"] = res[1].Data[3];
					stattableDataRow["0404"] = res[1].Data[4];
					stattableDataRow["0405"] = res[1].Data[5];
					stattableDataRow["0406"] = res[1].Data[6];
					break;
				#endregion

				#region case 5
				case 5:
					stattableDataRow["0500"] = res[1].Data[0];
					stattableDataRow["0501"] = res[1].Data[1];
					stattableDataRow["0502"] = res[1].Data[2];
					stattableDataRow["0503"] = res[1].Data[3];
					stattableDataRow["0504"] = res[1].Data[4];
					stattableDataRow["0505"] = res[1].Data[5];
					stattableDataRow["0506"] = res[1].Data[6];
					break;
				#endregion

				#region case 6
				case 6:
					stattableDataRow["0600"] = res[1].Data[0];
					stattableDataRow["0601"] = res[1].Data[1];
					stattableDataRow["0602"] = res[1].Data[2];
					stattableDataRow["0603"] = res[1].Data[3];
					stattableDataRow["0604"] = res[1].Data[4];
					stattableDataRow["0605"] = res[1].Data[5];
					stattableDataRow["0606"] = res[1].Data[6];
					break;
				#endregion

				#region case 7
				// Groups 7 and 8 read only Data[0]; any further entries in Data are ignored.
				case 7:
					stattableDataRow["0700"] = res[1].Data[0];
					break;
				#endregion

				#region case 8
				case 8:
					stattableDataRow["0800"] = res[1].Data[0];
					break;
				#endregion

				#region case 29
				// Fourteen-value groups (29, 9, 27, 10, 11, 12 and 13) read Data[0] through
				// Data[13], so Data needs at least 14 entries. They fill suffixes 00 through 13,
				// including 12 and 13, which DataSetPopulate does not assign.
				case 29:
					stattableDataRow["2900"] = res[1].Data[0];
					stattableDataRow["2901"] = res[1].Data[1];
					stattableDataRow["2902"] = res[1].Data[2];
					stattableDataRow["2903"] = res[1].Data[3];
					stattableDataRow["2904"] = res[1].Data[4];
					stattableDataRow["2905"] = res[1].Data[5];
					stattableDataRow["2906"] = res[1].Data[6];
					stattableDataRow["2907"] = res[1].Data[7];
					stattableDataRow["2908"] = res[1].Data[8];
					stattableDataRow["2909"] = res[1].Data[9];
					stattableDataRow["2910"] = res[1].Data[10];
					stattableDataRow["2911"] = res[1].Data[11];
					stattableDataRow["2912"] = res[1].Data[12];
					stattableDataRow["2913"] = res[1].Data[13];
					break;
				#endregion

				#region case 9
				// Same fourteen-slot layout as group 29: Data[i] goes to suffix i, e.g. Data[11]
				// to "0911".
				case 9:
					stattableDataRow["0900"] = res[1].Data[0];
					stattableDataRow["0901"] = res[1].Data[1];
					stattableDataRow["0902"] = res[1].Data[2];
					stattableDataRow["0903"] = res[1].Data[3];
					stattableDataRow["0904"] = res[1].Data[4];
					stattableDataRow["0905"] = res[1].Data[5];
					stattableDataRow["0906"] = res[1].Data[6];
					stattableDataRow["0907"] = res[1].Data[7];
					stattableDataRow["0908"] = res[1].Data[8];
					stattableDataRow["0909"] = res[1].Data[9];
					stattableDataRow["0910"] = res[1].Data[10];
					stattableDataRow["0911"] = res[1].Data[11];
					stattableDataRow["0912"] = res[1].Data[12];
					stattableDataRow["0913"] = res[1].Data[13];
					break;
				#endregion

				#region case 27
				case 27:
					stattableDataRow["2700"] = res[1].Data[0];
					stattableDataRow["2701"] = res[1].Data[1];
					stattableDataRow["2702"] = res[1].Data[2];
					stattableDataRow["2703"] = res[1].Data[3];
					stattableDataRow["2704"] = res[1].Data[4];
					stattableDataRow["2705"] = res[1].Data[5];
					stattableDataRow["2706"] = res[1].Data[6];
					stattableDataRow["2707"] = res[1].Data[7];
					stattableDataRow["2708"] = res[1].Data[8];
					stattableDataRow["2709"] = res[1].Data[9];
					stattableDataRow["2710"] = res[1].Data[10];
					stattableDataRow["2711"] = res[1].Data[11];
					stattableDataRow["2712"] = res[1].Data[12];
					stattableDataRow["2713"] = res[1].Data[13];
					break;
				#endregion

				#region case 10
				case 10:
					stattableDataRow["1000"] = res[1].Data[0];
					stattableDataRow["1001"] = res[1].Data[1];
					stattableDataRow["1002"] = res[1].Data[2];
					stattableDataRow["1003"] = res[1].Data[3];
					stattableDataRow["1004"] = res[1].Data[4];
					stattableDataRow["1005"] = res[1].Data[5];
					stattableDataRow["1006"] = res[1].Data[6];
					stattableDataRow["1007"] = res[1].Data[7];
					stattableDataRow["1008"] = res[1].Data[8];
					stattableDataRow["1009"] = res[1].Data[9];
					stattableDataRow["1010"] = res[1].Data[10];
					stattableDataRow["1011"] = res[1].Data[11];
					stattableDataRow["1012"] = res[1].Data[12];
					stattableDataRow["1013"] = res[1].Data[13];
					break;
				#endregion

				#region case 11
				case 11:
					stattableDataRow["1100"] = res[1].Data[0];
					stattableDataRow["1101"] = res[1].Data[1];
					stattableDataRow["1102"] = res[1].Data[2];
					stattableDataRow["1103"] = res[1].Data[3];
					stattableDataRow["1104"] = res[1].Data[4];
					stattableDataRow["1105"] = res[1].Data[5];
					stattableDataRow["1106"] = res[1].Data[6];
					stattableDataRow["1107"] = res[1].Data[7];
					stattableDataRow["1108"] = res[1].Data[8];
					stattableDataRow["1109"] = res[1].Data[9];
					stattableDataRow["1110"] = res[1].Data[10];
					stattableDataRow["1111"] = res[1].Data[11];
					stattableDataRow["1112"] = res[1].Data[12];
					stattableDataRow["1113"] = res[1].Data[13];
					break;
				#endregion

				#region case 12
				case 12:
					stattableDataRow["1200"] = res[1].Data[0];
					stattableDataRow["1201"] = res[1].Data[1];
					stattableDataRow["1202"] = res[1].Data[2];
					stattableDataRow["1203"] = res[1].Data[3];
					stattableDataRow["1204"] = res[1].Data[4];
					stattableDataRow["1205"] = res[1].Data[5];
					stattableDataRow["1206"] = res[1].Data[6];
					stattableDataRow["1207"] = res[1].Data[7];
					stattableDataRow["1208"] = res[1].Data[8];
					stattableDataRow["1209"] = res[1].Data[9];
					stattableDataRow["1210"] = res[1].Data[10];
					stattableDataRow["1211"] = res[1].Data[11];
					stattableDataRow["1212"] = res[1].Data[12];
					stattableDataRow["1213"] = res[1].Data[13];
					break;
				#endregion

				#region case 13
				case 13:
					stattableDataRow["1300"] = res[1].Data[0];
					stattableDataRow["1301"] = res[1].Data[1];
					stattableDataRow["1302"] = res[1].Data[2];
					stattableDataRow["1303"] = res[1].Data[3];
					stattableDataRow["1304"] = res[1].Data[4];
					stattableDataRow["1305"] = res[1].Data[5];
					stattableDataRow["1306"] = res[1].Data[6];
					stattableDataRow["1307"] = res[1].Data[7];
					stattableDataRow["1308"] = res[1].Data[8];
					stattableDataRow["1309"] = res[1].Data[9];
					stattableDataRow["1310"] = res[1].Data[10];
					stattableDataRow["1311"] = res[1].Data[11];
					stattableDataRow["1312"] = res[1].Data[12];
					stattableDataRow["1313"] = res[1].Data[13];
					break;
				#endregion

				#region case 14
				// Five-value groups 14, 15 and 16 read Data[0] to Data[4] into suffixes 00 to 04.
				case 14:
					stattableDataRow["1400"] = res[1].Data[0];
					stattableDataRow["1401"] = res[1].Data[1];
					stattableDataRow["1402"] = res[1].Data[2];
					stattableDataRow["1403"] = res[1].Data[3];
					stattableDataRow["1404"] = res[1].Data[4];
					break;
				#endregion

				#region case 15
				case 15:
					stattableDataRow["1500"] = res[1].Data[0];
					stattableDataRow["1501"] = res[1].Data[1];
					stattableDataRow["1502"] = res[1].Data[2];
					stattableDataRow["1503"] = res[1].Data[3];
					stattableDataRow["1504"] = res[1].Data[4];
					break;
				#endregion

				#region case 16
				case 16:
					stattableDataRow["1600"] = res[1].Data[0];
					stattableDataRow["1601"] = res[1].Data[1];
					stattableDataRow["1602"] = res[1].Data[2];
					stattableDataRow["1603"] = res[1].Data[3];
					stattableDataRow["1604"] = res[1].Data[4];
					break;
				#endregion

				#region case 17
				// Three-value groups 17, 18 and 19 read Data[0] to Data[2] into suffixes 00 to 02.
				case 17:
					stattableDataRow["1700"] = res[1].Data[0];
					stattableDataRow["1701"] = res[1].Data[1];
					stattableDataRow["1702"] = res[1].Data[2];
					break;
				#endregion

				#region case 18
				case 18:
					stattableDataRow["1800"] = res[1].Data[0];
					stattableDataRow["1801"] = res[1].Data[1];
					stattableDataRow["1802"] = res[1].Data[2];
					break;
				#endregion

				#region case 19
				case 19:
					stattableDataRow["1900"] = res[1].Data[0];
					stattableDataRow["1901"] = res[1].Data[1];
					stattableDataRow["1902"] = res[1].Data[2];
					break;
				#endregion

				#region case 20
				// Four-value groups 20 through 25 read Data[0] to Data[3] into suffixes 00 to 03.
				case 20:
					stattableDataRow["2000"] = res[1].Data[0];
					stattableDataRow["2001"] = res[1].Data[1];
					stattableDataRow["2002"] = res[1].Data[2];
					stattableDataRow["2003"] = res[1].Data[3];
					break;
				#endregion

				#region case 21
				case 21:
					stattableDataRow["2100"] = res[1].Data[0];
					stattableDataRow["2101"] = res[1].Data[1];
					stattableDataRow["2102"] = res[1].Data[2];
					stattableDataRow["2103"] = res[1].Data[3];
					break;
				#endregion

				#region case 22
				case 22:
					stattableDataRow["2200"] = res[1].Data[0];
					stattableDataRow["2201"] = res[1].Data[1];
					stattableDataRow["2202"] = res[1].Data[2];
					stattableDataRow["2203"] = res[1].Data[3];
					break;
				#endregion

				#region case 23
				case 23:
					stattableDataRow["2300"] = res[1].Data[0];
					stattableDataRow["2301"] = res[1].Data[1];
					stattableDataRow["2302"] = res[1].Data[2];
					stattableDataRow["2303"] = res[1].Data[3];
					break;
				#endregion

				#region case 24
				case 24:
					stattableDataRow["2400"] = res[1].Data[0];
					stattableDataRow["2401"] = res[1].Data[1];
					stattableDataRow["2402"] = res[1].Data[2];
					stattableDataRow["2403"] = res[1].Data[3];
					break;
				#endregion

				#region case 25
				case 25:
					stattableDataRow["2500"] = res[1].Data[0];
					stattableDataRow["2501"] = res[1].Data[1];
					stattableDataRow["2502"] = res[1].Data[2];
					stattableDataRow["2503"] = res[1].Data[3];
					break;
				#endregion
			}
			// Returns the argument itself rather than a copy, so the caller's DataSet already
			// holds the changes.
			return healthcare;
		}

		/// <summary>
		/// Turns a count into text. Every target column is typed int, so the text is converted back
		/// to an int when it is assigned to the row.
		/// </summary>
		private static string FormatValue(int value)
		{
			// No format string or provider is passed, so the current culture decides the text.
			return value.ToString();
		}

		/// <summary>
		/// Fills the whole statistics row from one ChildStatisticResult in a single call, with no
		/// group parameter and no dependence on earlier calls. Each call appends a new row, so two
		/// calls on one DataSet give two rows, both with Key 100. csr must not be null, because its
		/// properties are read unconditionally.
		/// </summary>
		public static System.Data.DataSet DataSetPopulate(ChildStatisticResult csr, System.Data.DataSet healthcare)
		{
			// Same by-name lookup as DataSetPopulateOLD: a missing table gives null, and NewRow
			// then throws.
			DataTable stattableDataTable = healthcare.Tables["HealthCareStatistic"];
			DataRow stattableDataRow;

			// NewRow returns a detached row in which every column starts as DBNull.
			stattableDataRow = stattableDataTable.NewRow();
			// The empty row is attached before any value is set, so each assignment below edits a
			// row already in the table. If one of them throws, the table keeps a partly filled
			// row.
			stattableDataTable.Rows.Add(stattableDataRow);

			// Matches the key 100 that the other two populate methods write.
			stattableDataRow["Key"] = 100;
			stattableDataRow["0100"] = FormatValue( csr.AmountsOfVisit);

			#region Konsultationer 0-6 år
			// Seven-value groups map property suffixes 0 to 6 straight onto column suffixes 00 to
			// 06; for example, Consultations3 goes to "2803". The same mapping holds for groups
			// 30, 2, 26, 3, 4, 5 and 6 below.
			stattableDataRow["2800"] = FormatValue( csr.Consultations0);
			stattableDataRow["2801"] = FormatValue(csr.Consultations1);
			stattableDataRow["2802"] = FormatValue(csr.Consultations2);
			stattableDataRow["2803"] = FormatValue(csr.Consultations3);
			stattableDataRow["2804"] = FormatValue(csr.Consultations4);
			stattableDataRow["2805"] = FormatValue(csr.Consultations5);
			stattableDataRow["2806"] = FormatValue(csr.Consultations6);
			#endregion

			#region Antal konsultationer i tilknytning til svangerskabsforløbet
			stattableDataRow["3000"] = FormatValue(csr.MaternityVisit0);
			stattableDataRow["3001"] = FormatValue(csr.MaternityVisit1);
			stattableDataRow["3002"] = FormatValue(csr.MaternityVisit2);
			stattableDataRow["3003"] = FormatValue(csr.MaternityVisit3);
			stattableDataRow["3004"] = FormatValue(csr.MaternityVisit4);
			stattableDataRow["3005"] = FormatValue(csr.MaternityVisit5);
			stattableDataRow["3006"] = FormatValue(csr.MaternityVisit6);
			#endregion

			#region Helbredsmæssige / sociale henvendelser i hjemmet
			stattableDataRow["0200"] = FormatValue(csr.Homevisit0);
			stattableDataRow["0201"] = FormatValue(csr.Homevisit1);
			stattableDataRow["0202"] = FormatValue(csr.Homevisit2);
			stattableDataRow["0203"] = FormatValue(csr.Homevisit3);
			stattableDataRow["0204"] = FormatValue(csr.Homevisit4);
			stattableDataRow["0205"] = FormatValue(csr.Homevisit5);
			stattableDataRow["0206"] = FormatValue(csr.Homevisit6);
			#endregion

			#region Ikke udført en helbredsmæssig/social hjemmebesøg på grund af begrænset behov for særlig indsats
			stattableDataRow["2600"] = FormatValue( csr.HomevisitNeed0);
			stattableDataRow["2601"] = FormatValue( csr.HomevisitNeed1);
			stattableDataRow["2602"] = FormatValue( csr.HomevisitNeed2);
			stattableDataRow["2603"] = FormatValue( csr.HomevisitNeed3);
			stattableDataRow["2604"] = FormatValue( csr.HomevisitNeed4);
			stattableDataRow["2605"] = FormatValue( csr.HomevisitNeed5);
			stattableDataRow["2606"] = FormatValue( csr.HomevisitNeed6);
			#endregion

			#region Særligt tilrettelagt funktionsniveauundersøgelse
			stattableDataRow["0300"] = FormatValue( csr.AdditionalEffort0);
			stattableDataRow["0301"] = FormatValue( csr.AdditionalEffort1);
			stattableDataRow["0302"] = FormatValue( csr.AdditionalEffort2);
			stattableDataRow["0303"] = FormatValue( csr.AdditionalEffort3);
			stattableDataRow["0304"] = FormatValue( csr.AdditionalEffort4);
			stattableDataRow["0305"] = FormatValue( csr.AdditionalEffort5);
			stattableDataRow["0306"] = FormatValue( csr.AdditionalEffort6);
			#endregion

			#region Særlig indsatsområde, hvor den sundhedsprofessionelle udfører indsatsen
			stattableDataRow["0400"] = FormatValue( csr.HealthcarePersonOwnEffort0);
			stattableDataRow["0401"] = FormatValue( csr.HealthcarePersonOwnEffort1);
			stattableDataRow["0402"] = FormatValue( csr.HealthcarePersonOwnEffort2);
			stattableDataRow["0403"] = FormatValue( csr.HealthcarePersonOwnEffort3);
			stattableDataRow["0404"] = FormatValue( csr.HealthcarePersonOwnEffort4);
			stattableDataRow["0405"] = FormatValue( csr.HealthcarePersonOwnEffort5);
			stattableDataRow["0406"] = FormatValue( csr.HealthcarePersonOwnEffort6);
			#endregion

			#region Børn, der har været henvist til anden sektor / instans uden for sundhedsplejen
			stattableDataRow["0500"] = FormatValue( csr.ReferredToOther0);
			stattableDataRow["0501"] = FormatValue( csr.ReferredToOther1);
			stattableDataRow["0502"] = FormatValue( csr.ReferredToOther2);
			stattableDataRow["0503"] = FormatValue( csr.ReferredToOther3);
			stattableDataRow["0504"] = FormatValue( csr.ReferredToOther4);
			stattableDataRow["0505"] = FormatValue( csr.ReferredToOther5);
			stattableDataRow["0506"] = FormatValue( csr.ReferredToOther6);
			#endregion

			#region Særlig indsatsområde, hvor indsatsen udføres af anden faggruppe
			stattableDataRow["0600"] = FormatValue( csr.CrossGroup0);
			stattableDataRow["0601"] = FormatValue( csr.CrossGroup1);
			stattableDataRow["0602"] = FormatValue( csr.CrossGroup2);
			stattableDataRow["0603"] = FormatValue( csr.CrossGroup3);
			stattableDataRow["0604"] = FormatValue( csr.CrossGroup4);
			stattableDataRow["0605"] = FormatValue( csr.CrossGroup5);
			stattableDataRow["0606"] = FormatValue( csr.CrossGroup6);
			#endregion

			#region 0-6 børn med 1 konsultation eller ingen konsultation
			// Groups 7 and 8 are single columns with no age split.
			stattableDataRow["0700"] = FormatValue( csr.OneOrNoVisit);
			#endregion

			#region Børn med ukendt cpr.nr - udtræk fra BORIS
			stattableDataRow["0800"] = FormatValue( csr.BoelVisit);
			#endregion

			#region Statistik for Børn i 7 - 16 års alderen

			// In the school-age groups, suffix 00 takes the PreSchool value and suffixes 01 to 10
			// take the numbered properties, so each property number equals its column suffix; for
			// example, SchoolKidsConsultations4 goes to "2904".
			stattableDataRow["2900"] = FormatValue( csr.SchoolKidsConsultationsPreSchool);
			stattableDataRow["2901"] = FormatValue( csr.SchoolKidsConsultations1);
			stattableDataRow["2902"] = FormatValue( csr.SchoolKidsConsultations2);
			stattableDataRow["2903"] = FormatValue( csr.SchoolKidsConsultations3);
			stattableDataRow["2904"] = FormatValue( csr.SchoolKidsConsultations4);
			stattableDataRow["2905"] = FormatValue( csr.SchoolKidsConsultations5);
			stattableDataRow["2906"] = FormatValue( csr.SchoolKidsConsultations6);
			stattableDataRow["2907"] = FormatValue( csr.SchoolKidsConsultations7);
			stattableDataRow["2908"] = FormatValue( csr.SchoolKidsConsultations8);
			stattableDataRow["2909"] = FormatValue( csr.SchoolKidsConsultations9);
			stattableDataRow["2910"] = FormatValue( csr.SchoolKidsConsultations10);
			// The NoClassLevel value goes to suffix 11. Suffixes 12 and 13 of this group, and of
			// groups 09, 27, 10, 11, 12 and 13 below, are not assigned here and stay DBNull; in
			// this class only DataSetPopulateOLD writes them.
			stattableDataRow["2911"] = FormatValue( csr.SchoolKidsConsultationsNoClassLevel);

			// Same layout as group 29: PreSchool in 00, numbers 1 to 10 in 01 to 10, NoClassLevel
			// in 11.
			stattableDataRow["0900"] = FormatValue( csr.SchoolKidsConversationExaminationPreSchool);
			stattableDataRow["0901"] = FormatValue( csr.SchoolKidsConversationExamination1);
			stattableDataRow["0902"] = FormatValue( csr.SchoolKidsConversationExamination2);
			stattableDataRow["0903"] = FormatValue( csr.SchoolKidsConversationExamination3);
			stattableDataRow["0904"] = FormatValue( csr.SchoolKidsConversationExamination4);
			stattableDataRow["0905"] = FormatValue( csr.SchoolKidsConversationExamination5);
			stattableDataRow["0906"] = FormatValue( csr.SchoolKidsConversationExamination6);
			stattableDataRow["0907"] = FormatValue( csr.SchoolKidsConversationExamination7);
			stattableDataRow["0908"] = FormatValue( csr.SchoolKidsConversationExamination8);
			stattableDataRow["0909"] = FormatValue( csr.SchoolKidsConversationExamination9);
			stattableDataRow["0910"] = FormatValue( csr.SchoolKidsConversationExamination10);
			stattableDataRow["0911"] = FormatValue( csr.SchoolKidsConversationExaminationNoClassLevel);

			// Group 27 repeats that layout.
			stattableDataRow["2700"] = FormatValue( csr.SchoolKidsConversationExaminationNeedPreSchool);
			stattableDataRow["2701"] = FormatValue( csr.SchoolKidsConversationExaminationNeed1);
			stattableDataRow["2702"] = FormatValue( csr.SchoolKidsConversationExaminationNeed2);
			stattableDataRow["2703"] = FormatValue( csr.SchoolKidsConversationExaminationNeed3);
			stattableDataRow["2704"] = FormatValue( csr.SchoolKidsConversationExaminationNeed4);
			stattableDataRow["2705"] = FormatValue( csr.SchoolKidsConversationExaminationNeed5);
			stattableDataRow["2706"] = FormatValue( csr.SchoolKidsConversationExaminationNeed6);
			stattableDataRow["2707"] = FormatValue( csr.SchoolKidsConversationExaminationNeed7);
			stattableDataRow["2708"] = FormatValue( csr.SchoolKidsConversationExaminationNeed8);
			stattableDataRow["2709"] = FormatValue( csr.SchoolKidsConversationExaminationNeed9);
			stattableDataRow["2710"] = FormatValue( csr.SchoolKidsConversationExaminationNeed10);
			stattableDataRow["2711"] = FormatValue( csr.SchoolKidsConversationExaminationNeedNoClassLevel);

			// Group 10 repeats that layout, so SchoolKidsExtendedEffort10 lands in "1010" and the
			// NoClassLevel value in "1011".
			stattableDataRow["1000"] = FormatValue( csr.SchoolKidsExtendedEffortPreSchool);
			stattableDataRow["1001"] = FormatValue( csr.SchoolKidsExtendedEffort1);
			stattableDataRow["1002"] = FormatValue( csr.SchoolKidsExtendedEffort2);
			stattableDataRow["1003"] = FormatValue( csr.SchoolKidsExtendedEffort3);
			stattableDataRow["1004"] = FormatValue( csr.SchoolKidsExtendedEffort4);
			stattableDataRow["1005"] = FormatValue( csr.SchoolKidsExtendedEffort5);
			stattableDataRow["1006"] = FormatValue( csr.SchoolKidsExtendedEffort6);
			stattableDataRow["1007"] = FormatValue( csr.SchoolKidsExtendedEffort7);
			stattableDataRow["1008"] = FormatValue( csr.SchoolKidsExtendedEffort8);
			stattableDataRow["1009"] = FormatValue( csr.SchoolKidsExtendedEffort9);
			stattableDataRow["1010"] = FormatValue( csr.SchoolKidsExtendedEffort10);
			stattableDataRow["1011"] = FormatValue( csr.SchoolKidsExtendedEffortNoClassLevel);

			// Group 11 repeats that layout.
			stattableDataRow["1100"] = FormatValue( csr.SchoolKidsOwnEffortPreSchool);
			stattableDataRow["1101"] = FormatValue( csr.SchoolKidsOwnEffort1);
			stattableDataRow["1102"] = FormatValue( csr.SchoolKidsOwnEffort2);
			stattableDataRow["1103"] = FormatValue( csr.SchoolKidsOwnEffort3);
			stattableDataRow["1104"] = FormatValue( csr.SchoolKidsOwnEffort4);
			stattableDataRow["1105"] = FormatValue( csr.SchoolKidsOwnEffort5);
			stattableDataRow["1106"] = FormatValue( csr.SchoolKidsOwnEffort6);
			stattableDataRow["1107"] = FormatValue( csr.SchoolKidsOwnEffort7);
			stattableDataRow["1108"] = FormatValue( csr.SchoolKidsOwnEffort8);
			stattableDataRow["1109"] = FormatValue( csr.SchoolKidsOwnEffort9);
			stattableDataRow["1110"] = FormatValue( csr.SchoolKidsOwnEffort10);
			stattableDataRow["1111"] = FormatValue( csr.SchoolKidsOwnEffortNoClassLevel);

			// Group 12 repeats that layout.
			stattableDataRow["1200"] = FormatValue( csr.SchoolKidsReferredPreSchool);
			stattableDataRow["1201"] = FormatValue( csr.SchoolKidsReferred1);
			stattableDataRow["1202"] = FormatValue( csr.SchoolKidsReferred2);
			stattableDataRow["1203"] = FormatValue( csr.SchoolKidsReferred3);
			stattableDataRow["1204"] = FormatValue( csr.SchoolKidsReferred4);
			stattableDataRow["1205"] = FormatValue( csr.SchoolKidsReferred5);
			stattableDataRow["1206"] = FormatValue( csr.SchoolKidsReferred6);
			stattableDataRow["1207"] = FormatValue( csr.SchoolKidsReferred7);
			stattableDataRow["1208"] = FormatValue( csr.SchoolKidsReferred8);
			stattableDataRow["1209"] = FormatValue( csr.SchoolKidsReferred9);
			stattableDataRow["1210"] = FormatValue( csr.SchoolKidsReferred10);
			stattableDataRow["1211"] = FormatValue( csr.SchoolKidsReferredNoClassLevel);

			// Group 13 repeats that layout; it is the last of the fourteen-column groups written
			// here.
			stattableDataRow["1300"] = FormatValue( csr.SchoolKidsGroupPreSchool);
			stattableDataRow["1301"] = FormatValue( csr.SchoolKidsGroup1);
			stattableDataRow["1302"] = FormatValue( csr.SchoolKidsGroup2);
			stattableDataRow["1303"] = FormatValue( csr.SchoolKidsGroup3);
			stattableDataRow["1304"] = FormatValue( csr.SchoolKidsGroup4);
			stattableDataRow["1305"] = FormatValue( csr.SchoolKidsGroup5);
			stattableDataRow["1306"] = FormatValue( csr.SchoolKidsGroup6);
			stattableDataRow["1307"] = FormatValue( csr.SchoolKidsGroup7);
			stattableDataRow["1308"] = FormatValue( csr.SchoolKidsGroup8);
			stattableDataRow["1309"] = FormatValue( csr.SchoolKidsGroup9);
			stattableDataRow["1310"] = FormatValue( csr.SchoolKidsGroup10);
			stattableDataRow["1311"] = FormatValue( csr.SchoolKidsGroupNoClassLevel);

			// Groups 14, 15 and 16 share one order across their five columns: awaiting parents,
			// mother, father, parent and special groups. The same suffix therefore means the same
			// kind of group in started (14), participants (15) and meetings (16).
			stattableDataRow["1400"] = FormatValue( csr.GroupActivitiesAwaitingParentsStarted);
			stattableDataRow["1401"] = FormatValue( csr.GroupActivitiesMotherGroupsStarted);
			stattableDataRow["1402"] = FormatValue( csr.GroupActivitiesFatherGroupsStarted);
			stattableDataRow["1403"] = FormatValue( csr.GroupActivitiesParentGroupsStarted);
			stattableDataRow["1404"] = FormatValue( csr.GroupActivitiesSpecialGroupsStarted);

			// Participant counts, in the same five-column order as group 14.
			stattableDataRow["1500"] = FormatValue( csr.GroupActivitiesAwaitingParentsParticipants);
			stattableDataRow["1501"] = FormatValue( csr.GroupActivitiesMotherGroupsParticipants);
			stattableDataRow["1502"] = FormatValue( csr.GroupActivitiesFatherGroupsParticipants);
			stattableDataRow["1503"] = FormatValue( csr.GroupActivitiesParentGroupsParticipants);
			stattableDataRow["1504"] = FormatValue( csr.GroupActivitiesSpecialGroupsParticipants);

			// Meeting counts, again in that order.
			stattableDataRow["1600"] = FormatValue( csr.GroupActivitiesAwaitingParentsMeetings);
			stattableDataRow["1601"] = FormatValue( csr.GroupActivitiesMotherGroupsMeetings);
			stattableDataRow["1602"] = FormatValue( csr.GroupActivitiesFatherGroupsMeetings);
			stattableDataRow["1603"] = FormatValue( csr.GroupActivitiesParentGroupsMeetings);
			stattableDataRow["1604"] = FormatValue( csr.GroupActivitiesSpecialGroupsMeetings);

			// Groups 17 and 18 share the order awaiting parents, open house, other initiative;
			// group 17 takes meeting counts and group 18 participant counts.
			stattableDataRow["1700"] = FormatValue( csr.OtherMeetingsAwaitingParentsMeetings);
			stattableDataRow["1701"] = FormatValue( csr.OtherMeetingsOpenHouseMeetings);
			stattableDataRow["1702"] = FormatValue( csr.OtherMeetingsOtherInitiativeMeetings);

			// Participant counts, in group 17's order.
			stattableDataRow["1800"] = FormatValue( csr.OtherMeetingsAwaitingParentsParticipants);
			stattableDataRow["1801"] = FormatValue( csr.OtherMeetingsOpenHouseParticipants);
			stattableDataRow["1802"] = FormatValue( csr.OtherMeetingsOtherInitiativeParticipants);

			// Group 19 holds visit counts for daycare, institution and school, in that order.
			// Groups 20, 21 and 22 below give each of those settings, in the same order, a
			// four-column block: health, hygiene and advice consultancy, then activity.
			stattableDataRow["1900"] = FormatValue( csr.AssistVisitDaycare);
			stattableDataRow["1901"] = FormatValue( csr.AssistVisitInstitution);
			stattableDataRow["1902"] = FormatValue( csr.AssistVisitSchool);

			// Group 20 is the daycare block, with the activity count in suffix 03.
			stattableDataRow["2000"] = FormatValue( csr.AssistConsultantHealthDaycare);
			stattableDataRow["2001"] = FormatValue( csr.AssistConsultantHygeneDaycare);
			stattableDataRow["2002"] = FormatValue( csr.AssistConsultantAdviceDaycare);
			stattableDataRow["2003"] = FormatValue( csr.AssistActivityDaycare);

			// Group 21 is the institution block, with the same column order as group 20.
			stattableDataRow["2100"] = FormatValue( csr.AssistConsultantHealthInstitution);
			stattableDataRow["2101"] = FormatValue( csr.AssistConsultantHygeneInstitution);
			stattableDataRow["2102"] = FormatValue( csr.AssistConsultantAdviceInstitution);
			stattableDataRow["2103"] = FormatValue( csr.AssistActivityInstitution);

			// Group 22 is the school block, with the same column order as group 20.
			stattableDataRow["2200"] = FormatValue( csr.AssistConsultantHealthSchool);
			stattableDataRow["2201"] = FormatValue( csr.AssistConsultantHygeneSchool);
			stattableDataRow["2202"] = FormatValue( csr.AssistConsultantAdviceSchool);
			stattableDataRow["2203"] = FormatValue( csr.AssistActivitySchool);

			// Groups 23, 24 and 25 map property suffixes 0 to 3 straight onto column suffixes 00
			// to 03.
			stattableDataRow["2300"] = FormatValue( csr.Sp23Data0);
			stattableDataRow["2301"] = FormatValue( csr.Sp23Data1);
			stattableDataRow["2302"] = FormatValue( csr.Sp23Data2);
			stattableDataRow["2303"] = FormatValue( csr.Sp23Data3);

			stattableDataRow["2400"] = FormatValue( csr.Sp24Data0);
			stattableDataRow["2401"] = FormatValue( csr.Sp24Data1);
			stattableDataRow["2402"] = FormatValue( csr.Sp24Data2);
			stattableDataRow["2403"] = FormatValue( csr.Sp24Data3);

			stattableDataRow["2500"] = FormatValue( csr.Sp25Data0);
			stattableDataRow["2501"] = FormatValue( csr.Sp25Data1);
			stattableDataRow["2502"] = FormatValue( csr.Sp25Data2);
			stattableDataRow["2503"] = FormatValue( csr.Sp25Data3);
			#endregion

			// Returns the DataSet that was passed in, now holding the new row.
			return healthcare;
		}

		/// <summary>
		/// Adds one row to the criteria table describing the filters behind the statistics. from,
		/// to and countyNumber are stored as given. The three optional filters are replaced by
		/// "Alle" when they are exactly the empty string. Each call appends a new row, so repeated
		/// calls leave several criteria rows.
		/// </summary>
		public static System.Data.DataSet DataSetPopulateCriteriaInfo(System.Data.DataSet healthcare, string from, string to, string countyNumber, string lokalarea, string district, string healthcareperson)
		{
			// Looked up by name: without a "HealthCareCriteria" table this is null, and NewRow
			// then throws.
			DataTable stattableDataTable = healthcare.Tables["HealthCareCriteria"];
			DataRow stattableDataRow;
			stattableDataRow = stattableDataTable.NewRow();
			// Uses the same fixed key 100 as the statistics row; no DataRelation links the two
			// tables.
			stattableDataRow["Key"] = 100;
			stattableDataRow["from"] = from;
			stattableDataRow["to"] = to;
			stattableDataRow["countyNumber"] = countyNumber;
			// Only the exact empty string counts as no filter, since string != compares ordinally.
			// "" becomes "Alle", while " " is stored as " ". A null argument is not replaced
			// either, because null != "" is true.
			if (lokalarea != "")
			{
				stattableDataRow["localArea"] = lokalarea;
			}
			else
			{
				stattableDataRow["localArea"] = "Alle";
			}
			// district follows the same empty-string rule as lokalarea.
			if (district != "")
			{
				stattableDataRow["district"] = district;
			}
			else
			{
				stattableDataRow["district"] = "Alle";
			}
			// healthcareperson follows the same empty-string rule.
			if (healthcareperson != "")
			{
				stattableDataRow["healthcarePerson"] = healthcareperson;
			}
			else
			{
				stattableDataRow["healthcarePerson"] = "Alle";
			}
			// Unlike DataSetPopulate, this row is added only after all its fields are set, so a
			// failure above leaves the table unchanged.
			stattableDataTable.Rows.Add(stattableDataRow);
			// Returns the passed-in DataSet itself, not a copy.
			return healthcare;
		}
	}
}
