/*
 * Turns one HistoryObject, carried in a list item's Tag, into a list view row. For each column, in
 * column order, it picks the field by the header text and fills two parallel lists, display
 * strings and raw values, which go together to the item's Populate.
 */
using System.Collections;
using PrireRel.Controls;
using log4net;

namespace PrireRel.CybeTor.History.UI
{
	public class HistoryViewFormat : ListViewFormat
	{
		private static readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
		
		public override void Populate(PrireRel.Controls.CleverListViewItem CLVI)
		{
			log.Debug("Populate() HistoryViewFormat has been called with '" + 
				this.ListView.Columns.Count + "' items.");

			// The item's Tag must hold a HistoryObject, or this cast throws.
			PrireRel.General.HistoryObject hob = (PrireRel.General.HistoryObject) CLVI.Tag;
			ArrayList returnArrayList = new ArrayList();
			ArrayList returnArrayListOutput = new ArrayList();
			
			foreach (System.Windows.Forms.ColumnHeader header in this.ListView.Columns)
			{
				switch (header.Text)
				{
					case "Rettet d.":					
						// The display list gets the formatted date text while the output list
						// keeps the DateTime itself.
						returnArrayList.Add(hob.ChangeDate.ToString("dd-MM-yyyy HH:mm:ss"));
						returnArrayListOutput.Add(hob.ChangeDate);
						break;
					case "Felt":
						returnArrayList.Add(hob.PropertyLabel);
						returnArrayListOutput.Add(hob.PropertyLabel);
						break;
					case "Rettet af":
						returnArrayList.Add(hob.UserId);
						returnArrayListOutput.Add(hob.UserId);
						break;
					case "Ny Værdi":
						returnArrayList.Add(hob.Value);
						returnArrayListOutput.Add(hob.Value);
						break;
					// An unknown header still gets a "?" cell so both lists stay the same length
					// as the column count; when ctrlHistory drops the "Felt" column, rows simply
					// have three cells.
					default:
						returnArrayList.Add("?");
						returnArrayListOutput.Add("?");
						break;
				}				
			}
			CLVI.Populate(returnArrayList, returnArrayListOutput);			
		}
	}
}
