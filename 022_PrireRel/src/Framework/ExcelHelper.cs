/*
 * Exports the contents of a list view control to a legacy .xls workbook with NPOI and opens it.
 * ExportListView builds a workbook with three empty sheets and document summary metadata, taking
 * the company from the application and the author from the current user. It then fills the first
 * sheet with one row per list item below a header row of column titles. Finally it writes the
 * workbook to a temp file and hands that file to the shell. SetCellValue creates any missing row
 * or cell on each write, and save or open failures are logged and shown in a message box rather
 * than thrown.
 */
using System;
using System.IO;
using NPOI.HPSF;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;

namespace PrireRel.Framework
{
	using System.Reflection;
	using PrireRel.Controls;

	public class ExcelHelper
	{
		protected static log4net.ILog log =  log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		/// <summary>
		/// Three sheets are created; ExportListView fills only the first.
		/// </summary>
		protected static HSSFWorkbook CreateEmptyWorkBook(string title = "", string description = "")
		{
			var workbook = new HSSFWorkbook();
			ISheet sheet1 = workbook.CreateSheet("Ark1");
			ISheet sheet2 = workbook.CreateSheet("Ark2");
			ISheet sheet3 = workbook.CreateSheet("Ark3");

			SetSummary(workbook, title, description);
			return workbook;
		}

		protected static void SetSummary(HSSFWorkbook workbook, string title = "", string description = "")
		{
			var xls = PropertySetFactory.CreateDocumentSummaryInformation();
			xls.Company = System.Windows.Forms.Application.CompanyName;
			workbook.DocumentSummaryInformation = xls;


			var si = PropertySetFactory.CreateSummaryInformation();
			si.Subject     = title;
			si.Title       = title;
			si.Comments    = description;
			si.Author      = Statics.CurrentUser.UserName;
			si.CreateDateTime = DateTime.Now;

			workbook.SummaryInformation = si;
		}

		protected static void SetCellValue(ISheet sheet, int rownumber, int columnnumber, string value)
		{
			// Rows and cells are created on demand, so writes can come in any order, such as
			// header row 0 written after the data rows.
			var row = sheet.GetRow(rownumber);

			if (row == null)
			{
				row = sheet.CreateRow(rownumber);
			}

			var cell = row.GetCell(columnnumber);
			if (cell == null)
			{
				cell = row.CreateCell(columnnumber);
			}

			cell.SetCellValue(value);
			row.Cells.Add(cell);
		}

		protected static void SetCellValue(ISheet sheet, int rownumber, int columnnumber, long value)
		{
			var row = sheet.GetRow(rownumber);

			if (row == null)
			{
				row = sheet.CreateRow(rownumber);
			}

			var cell = row.GetCell(columnnumber);
			if (cell == null)
			{
				cell = row.CreateCell(columnnumber);
			}

			cell.SetCellValue(value);
			row.Cells.Add(cell);

			// Sets the numeric cell type after the value has been stored.
			cell.SetCellType(CellType.Numeric);
		}

		protected static void SaveAndOpenWorkBook(HSSFWorkbook workbook)
		{
			var filename = Path.GetTempFileName();
			// GetTempFileName creates an empty file, so it is deleted and only its name is reused,
			// with .xls appended so the shell picks a spreadsheet application.
			File.Delete(filename);
			filename += ".xls";

			try
			{
				var fs = new FileStream(filename,FileMode.OpenOrCreate);
				workbook.Write(fs);
				fs.Close();

				// The inner try keeps a launch failure separate from a save failure; the written
				// file stays on disk.
				try
				{
					// Opens the file in whatever application the shell associates with .xls; Mono's
					// shell execute starts no program for a document, so xdg-open opens it there.
					System.Diagnostics.Process.Start(Environment.OSVersion.Platform == PlatformID.Unix ? new System.Diagnostics.ProcessStartInfo("xdg-open", "\"" + filename + "\"") : new System.Diagnostics.ProcessStartInfo(filename));

				}
				catch (Exception e)
				{
					log.Error("error opening excel file", e);
					System.Windows.Forms.MessageBox.Show("Kunne ikke åbne filen : " + filename);
				}
			}
			catch (Exception e)
			{
				log.Error("error saving workbook to filesystem", e);
				System.Windows.Forms.MessageBox.Show("Kunne ikke gemme filen : " + filename);
			}
		}

		static void FillSheetWithListViewContent(ListView listView, ISheet sheet)
		{
			int columnnumber;
			// Data starts at row 1 because row 0 is filled with the column headers afterwards.
			int rownumber = 1;

			foreach (System.Windows.Forms.ListViewItem item in listView.Items)
			{
				columnnumber = 0;
				foreach (var col in listView.ColumnHeadersOrdered())
				{
					SetCellValue(sheet, rownumber, columnnumber, listView.GetVisibleSubItemAt(item,col).Text);

					columnnumber++;
				}

				rownumber++;
			}


			// Headers are written after the data so AutoSizeColumn sizes each column with every
			// row present.
			columnnumber = 0;
			foreach (var col in listView.ColumnHeadersOrdered())
			{
				SetCellValue(sheet,0,columnnumber,col.Text);

				sheet.AutoSizeColumn(columnnumber);

				columnnumber++;
			}

			// Freezes the top row so the headers stay visible while scrolling.
			sheet.CreateFreezePane(0,1);
		}


		public static void ExportListView(ListView listView, string title = "", string description = "")
		{
			var workbook = CreateEmptyWorkBook(title, description);

			var sheet   = workbook.GetSheetAt(0);

			FillSheetWithListViewContent(listView, sheet);

			SaveAndOpenWorkBook(workbook);
		}
	}
}
