/*
 * Fills the first sheet of an NPOI HSSF (.xls) workbook with child-health statistics and then
 * passes it to the inherited SaveAndOpenWorkBook. Each public export first calls PrepareWorkBook,
 * which loads the report's template file or falls back to an empty workbook. It then writes header
 * cells, the statistics body and finally the report description. ExportLocalStatistics lays out an
 * array of result objects as columns through AddStatisticSpecificColumnsAndRows, while
 * ExportHealthcareStatistics writes a fixed grid from the properties of one ChildStatisticResult.
 * A date equal to DateTime.MinValue is treated as unset and written as an empty cell.
 */
using System;
using System.IO;
using System.Collections.Generic;
using System.ComponentModel;

using NPOI.SS.Util;
using NPOI.SS.UserModel;
using NPOI.HSSF.Util;
using NPOI.HSSF.Model;
using NPOI.HSSF.UserModel;

using PrireRel.Framework;

using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.BM;
using PrireRel.ObdeRa.Child.BM.ChildStatistic;
using PrireRel.ObdeRa.Child.BM.Statistics;

namespace PrireRel.ObdeRa.Print
{
    /// <summary>
    /// Extends the framework ExcelHelper of the same name and uses its inherited SetCellValue,
    /// SetSummary, CreateEmptyWorkBook, SaveAndOpenWorkBook and log members, so calls without a
    /// prefix here resolve to the base class.
    /// </summary>
    public class ExcelHelper : PrireRel.Framework.ExcelHelper
    {
        /// <summary>
        /// Returns a workbook for the report. It is loaded from the template when
        /// r.ExcelTemplateFileName names a file that exists under PrintHelper.ReportChildPath, and
        /// is otherwise created empty. Both exports then write to GetSheetAt(0), so a template must
        /// contain at least one sheet.
        /// </summary>
        private static HSSFWorkbook PrepareWorkBook(Report r)
        {
            // A null value here means that no template has been loaded yet, and the check before
            // the return relies on that.
            HSSFWorkbook wb = null;

            if (!string.IsNullOrEmpty(r.ExcelTemplateFileName))
            {
                // The path is built by joining the directory and the file name with a backslash.
                // For example, a file name "Stat.xls" becomes ReportChildPath followed by
                // "\Stat.xls".
                FileInfo f = new FileInfo(PrintHelper.ReportChildPath + "\\" + r.ExcelTemplateFileName);

                if (!f.Exists)
                {
                    // A missing template is not an error. The method logs a warning, wb stays
                    // null, and the empty workbook is created further down.
                    log.WarnFormat("Could not find and use excel template at : {0}. Continuing with blank.", f.FullName);
                }
                else
                {
                    // The stream is opened read-only, so the template file on disk is never
                    // changed by the export. The modified workbook is saved later by
                    // SaveAndOpenWorkBook.
                    FileStream file = new FileStream(f.FullName, System.IO.FileMode.Open, System.IO.FileAccess.Read);
                    wb = new HSSFWorkbook(file, true);

                    // The summary from the report name and description is set only on the template
                    // path, because on the other path CreateEmptyWorkBook is given the same name
                    // and description directly.
                    ExcelHelper.SetSummary(wb, r.Name, r.Description);
                }
            }

            // This covers both an empty template file name and a template that could not be found,
            // so the caller always gets a workbook.
            if (wb == null) wb = ExcelHelper.CreateEmptyWorkBook(r.Name, r.Description);

            return wb;
        }

        /// <summary>
        /// Writes the local statistics report. Rows 0 to 6 hold the title, the date and the filter
        /// values, row 8 holds the report name and row 9 holds the description. The result objects
        /// go in row 10, one column per object, with their data from row 11 down. Every DateTime
        /// argument equal to DateTime.MinValue is written as an empty string instead of a date.
        /// </summary>
        public static void ExportLocalStatistics(Report r, ChildStatisticResultObject[] res, string localAreaName, string districtName, string healthcarePersonName, DateTime birthRangeStart, DateTime birthRangeEnd, DateTime activityRangeStart, DateTime activityRangeEnd)
        {
            HSSFWorkbook wb = PrepareWorkBook(r);
            // All cells go into the first sheet, either the template's first sheet or the one
            // created by CreateEmptyWorkBook.
            ISheet sheet = wb.GetSheetAt(0);

            SetCellValue(sheet, 0, 0, "Renmeno Sund lokalstatistik");
            // The export date is today's local date in dd-MM-yyyy form, so for example the fifth
            // of March 2024 is written as "05-03-2024".
            SetCellValue(sheet, 0, 1, DateTime.Now.ToString("dd-MM-yyyy"));

            SetCellValue(sheet, 1, 0, "Generelle Oplysninger");
            SetCellValue(sheet, 2, 0, "Lokalområde");
            SetCellValue(sheet, 2, 1, localAreaName);

            SetCellValue(sheet, 3, 0, "Distrikt");
            SetCellValue(sheet, 3, 1, districtName);

            SetCellValue(sheet, 4, 0, "Sundhedsplejerske");
            SetCellValue(sheet, 4, 1, healthcarePersonName);

            SetCellValue(sheet, 5, 0, "Børn født i periode");
            // DateTime.MinValue marks a range end that was not chosen. Writing an empty string
            // keeps the cell empty instead of showing "01-01-0001".
            if(birthRangeStart != DateTime.MinValue)
                SetCellValue(sheet, 5, 1, birthRangeStart.ToString("dd-MM-yyyy"));
            else
                SetCellValue(sheet, 5, 1, "");

            // The end of the birth range goes in column 2 beside the start in column 1, so a range
            // that is open on one side shows only one date.
            if (birthRangeEnd != DateTime.MinValue)
                SetCellValue(sheet, 5, 2, birthRangeEnd.ToString("dd-MM-yyyy"));
            else
                SetCellValue(sheet, 5, 2, "");

            SetCellValue(sheet, 6, 0, "Aktivitetsperiode");
            // The activity range follows the same rule as the birth range, with the start in
            // column 1 and the end in column 2 of row 6.
            if (activityRangeStart != DateTime.MinValue)
                SetCellValue(sheet, 6, 1, activityRangeStart.ToString("dd-MM-yyyy"));
            else
                SetCellValue(sheet, 6, 1, "");

            if (activityRangeEnd != DateTime.MinValue)
                SetCellValue(sheet, 6, 2, activityRangeEnd.ToString("dd-MM-yyyy"));
            else
                SetCellValue(sheet, 6, 2, "");

            // Row 7 is left untouched, so it separates the filter block from the report name in
            // row 8.
            SetCellValue(sheet, 8, 0, r.Name);
            // Row 9 is the description row, directly between the report name and the column names
            // in row 10.
            int row = 9;

            // The rows used by the result objects are fixed inside
            // AddStatisticSpecificColumnsAndRows, with names in row 10 and data from row 11, and
            // do not depend on row.
            AddStatisticSpecificColumnsAndRows(res, sheet);

            SetCellValue(sheet, row, 0, "");

            // The columns are auto-sized after the statistics are written, so widths 0 to 2 fit
            // the labels, dates and data values. Columns from 3 on keep their default or template
            // width.
            sheet.AutoSizeColumn(0);
            sheet.AutoSizeColumn(1);
            sheet.AutoSizeColumn(2);

            // The description is written after AutoSizeColumn(0), so a long description does not
            // widen column 0. Moving this call above the auto-sizing would stretch the first
            // column to the full description text.
            SetCellValue(sheet, row, 0, r.Description);

            // Saving and opening are left to the inherited method, and nothing is written to the
            // workbook after this call.
            ExcelHelper.SaveAndOpenWorkBook(wb);
        }

        /// <summary>
        /// Lays out each result object as one column, in array order starting at column 0. Its Name
        /// goes in row 10 and its Data entries go one per row from row 11 down. Each column is
        /// written either entirely as numbers or entirely as text, chosen by checking all of its
        /// entries first. An empty array writes nothing.
        /// </summary>
        private static void AddStatisticSpecificColumnsAndRows(ChildStatisticResultObject[] res, ISheet sheet)
        {
            // The first pass writes only the header row, so every column gets its name even before
            // its data is looked at.
            int column = 0;
            foreach (ChildStatisticResultObject row in res)
            {
                SetCellValue(sheet, 10, column, row.Name);
                column++;
            }

            column = 0;
            // Data starts in row 11, one row below the names, and every column starts again from
            // this row.
            int rowIndex = 11;
            foreach (ChildStatisticResultObject row in res)
            {
                // The start row is kept so the next column can be reset to it after this column
                // has moved rowIndex down.
                int rowstart = rowIndex;

                bool isNumeric = true;
                // This list holds the parsed values in Data order, with null for each empty entry,
                // so the rows can be written later without parsing again.
                List<long?> tmpData = new List<long?>() { };
                foreach (string r in row.Data)
                {
                    if (r.Length > 0)
                    {
                        long tmp;
                        // A value counts as numeric only if long.TryParse accepts it and it does
                        // not look like a code with a leading zero. For example, "42" and "-5"
                        // become numbers, "007" and "0123" keep the column as text so their zeros
                        // are not lost, and "00" still becomes the number 0 because it holds
                        // only zeros. Values outside the long range also fail the parse and
                        // fall back to text.
                        if (!long.TryParse(r, out tmp) || (r.Length > 1 && r.StartsWith("0") && r.TrimStart('0').Length > 0))
                        {
                            // A single non-numeric entry makes the whole column text. The loop
                            // stops at that entry, so tmpData may hold only part of the column,
                            // but it is no longer used.
                            isNumeric = false;
                            break;
                        }

                        tmpData.Add(tmp);
                    }
                    else
                    {
                        // An empty string does not stop a column from being numeric. It is kept as
                        // null so that the later entries stay on their own rows.
                        tmpData.Add(null);
                    }
                }

                // In a numeric column the cells are written as long values, so spreadsheet sums
                // and sorting work on them. For example, Data {"3", "", "12"} puts 3 in row 11,
                // leaves row 12 unwritten and puts 12 in row 13.
                if (isNumeric)
                {
                    foreach(long? r in tmpData)
                    {
                        // A null entry writes no cell, but rowIndex still advances below, so the
                        // empty entry leaves a gap at its own row.
                        if(r.HasValue)
                            SetCellValue(sheet, rowIndex, column, r.Value);
                        
                        rowIndex++;
                    }
                }
                else
                {
                    // In a text column every Data entry is written as the original string,
                    // including empty strings and leading zeros. For example, Data {"3", "abc"}
                    // writes both "3" and "abc" as text.
                    foreach (string r in row.Data)
                    {
                        SetCellValue(sheet, rowIndex, column, r);
                        rowIndex++;
                    }
                }

                // Resetting to rowstart (11) makes each result object fill the same rows in the
                // next column to the right, so Data entries with the same index line up in one
                // row.
                rowIndex = rowstart;
                column++;
            }
        }

        /// <summary>
        /// Writes the activity statistics report as a fixed grid, using a running row index i. The
        /// grid holds a preschool table for ages 0 to 6 with eight value columns and a school table
        /// for classes with seven value columns. It then adds group activities, other arrangements
        /// and assistance to daycare, institutions and schools, taking each value from a named
        /// property of cs. The description row is reserved near the top and filled last.
        /// </summary>
        public static void ExportHealthcareStatistics(Report r, ChildStatisticResult cs, string localAreaName, string districtName, string healthcarePersonName, string municipalCode, DateTime birthRangeStart, DateTime birthRangeEnd)
        {
            HSSFWorkbook wb = PrepareWorkBook(r);
            ISheet sheet = wb.GetSheetAt(0);

            // The row index i grows by one for each row of the layout, so inserting a row anywhere
            // moves everything below it without changing other code.
            int i = 0;
            SetCellValue(sheet, i, 0, "Aktivitetsstatistik");
            SetCellValue(sheet, i, 1, DateTime.Now.ToString("dd-MM-yyyy"));

            i++;
            SetCellValue(sheet, i, 0, "Sundhedsplejerskens indberetning for perioden");
            // Unlike the local report, the birth range shares row 1 with its label, with the start
            // in column 1 and the end in column 2. A DateTime.MinValue date is again written as an
            // empty string.
            if (birthRangeStart != DateTime.MinValue)
                SetCellValue(sheet, i, 1, birthRangeStart.ToString("dd-MM-yyyy"));
            else
                SetCellValue(sheet, i, 1, "");

            if(birthRangeEnd != DateTime.MinValue)
                SetCellValue(sheet, i, 2, birthRangeEnd.ToString("dd-MM-yyyy"));
            else
                SetCellValue(sheet, i, 2, "");

            i++;
            SetCellValue(sheet, i, 0, "Udført for:");
            i++;
            SetCellValue(sheet, i, 0, "Kommunenummer");
            SetCellValue(sheet, i, 1, municipalCode);
            i++;
            SetCellValue(sheet, i, 0, "Lokalområde");
            SetCellValue(sheet, i, 1, localAreaName);
            i++;
            SetCellValue(sheet, i, 0, "Distrikt");
            SetCellValue(sheet, i, 1, districtName);
            i++;
            SetCellValue(sheet, i, 0, "Sundhedsplejerske");
            SetCellValue(sheet, i, 1, healthcarePersonName);

            // The two increments leave row 7 blank. Counting from i = 0, the labels fill rows 0 to
            // 6, the report name goes in row 8, descriptionRow is 9 and the first table heading
            // starts in row 10.
            i++;
            i++;
            SetCellValue(sheet, i, 0, r.Name);
            i++;
            // This row is only reserved here and is filled with r.Description at the very end of
            // the method.
            int descriptionRow = i;
            i++;

            SetCellValue(sheet, i, 0, "Børn i førskolealderen / gravide");
            i++;
            SetCellValue(sheet, i, 0, "Graviditetsbesøg");
            // The pregnancy-visit count shares this header row, sitting in column 2 next to its
            // label in column 0 and before the home-visit headers.
            SetCellValue(sheet, i, 2, cs.AmountsOfVisit);
            SetCellValue(sheet, i, 3, "Antal hjemmebesøg");
            SetCellValue(sheet, i, 5, "Børn");
            SetCellValue(sheet, i, 6, "Henvisninger");
            i++;

            SetCellValue(sheet, i, 0, "Konsultationer");
            SetCellValue(sheet, i, 2, "Barsel / Tidligtbesøg");
            SetCellValue(sheet, i, 3, "Hjemmebesøg");
            SetCellValue(sheet, i, 4, "Hjemmebesøg behov");
            SetCellValue(sheet, i, 5, "Yderligere indsats");
            SetCellValue(sheet, i, 6, "Sundhedsplejerskens egen indsats");
            SetCellValue(sheet, i, 7, "Henvisning til andre");
            SetCellValue(sheet, i, 8, "Tværfaglige grupper");
            i++;

            // These variables are aliases for the column indexes 1 to 8, so the value columns of
            // each age row line up under the headers written just above.
            int column1 = 1; int column2 = 2; int column3 = 3; int column4 = 4; int column5 = 5; int column6 = 6; int column7 = 7; int column8 = 8;

            // The preschool table has one row per age from 0 to 6. Each row takes the properties
            // of cs ending in that age digit, in the same column order as the headers:
            // consultations in column 1 and cross-group in column 8.
            SetCellValue(sheet, i, 0, "0 - årige");
            SetCellValue(sheet, i, column1, cs.Consultations0);
            SetCellValue(sheet, i, column2, cs.MaternityVisit0);
            SetCellValue(sheet, i, column3, cs.Homevisit0);
            SetCellValue(sheet, i, column4, cs.HomevisitNeed0);
            SetCellValue(sheet, i, column5, cs.AdditionalEffort0);
            SetCellValue(sheet, i, column6, cs.HealthcarePersonOwnEffort0);
            SetCellValue(sheet, i, column7, cs.ReferredToOther0);
            SetCellValue(sheet, i, column8, cs.CrossGroup0);
            i++;
            SetCellValue(sheet, i, 0, "1 - årige");
            SetCellValue(sheet, i, column1, cs.Consultations1);
            SetCellValue(sheet, i, column2, cs.MaternityVisit1);
            SetCellValue(sheet, i, column3, cs.Homevisit1);
            SetCellValue(sheet, i, column4, cs.HomevisitNeed1);
            SetCellValue(sheet, i, column5, cs.AdditionalEffort1);
            SetCellValue(sheet, i, column6, cs.HealthcarePersonOwnEffort1);
            SetCellValue(sheet, i, column7, cs.ReferredToOther1);
            SetCellValue(sheet, i, column8, cs.CrossGroup1);
            i++;
            SetCellValue(sheet, i, 0, "2 - årige");
            SetCellValue(sheet, i, column1, cs.Consultations2);
            SetCellValue(sheet, i, column2, cs.MaternityVisit2);
            SetCellValue(sheet, i, column3, cs.Homevisit2);
            SetCellValue(sheet, i, column4, cs.HomevisitNeed2);
            SetCellValue(sheet, i, column5, cs.AdditionalEffort2);
            SetCellValue(sheet, i, column6, cs.HealthcarePersonOwnEffort2);
            SetCellValue(sheet, i, column7, cs.ReferredToOther2);
            SetCellValue(sheet, i, column8, cs.CrossGroup2);
            i++;
            SetCellValue(sheet, i, 0, "3 - årige");
            SetCellValue(sheet, i, column1, cs.Consultations3);
            SetCellValue(sheet, i, column2, cs.MaternityVisit3);
            SetCellValue(sheet, i, column3, cs.Homevisit3);
            SetCellValue(sheet, i, column4, cs.HomevisitNeed3);
            SetCellValue(sheet, i, column5, cs.AdditionalEffort3);
            SetCellValue(sheet, i, column6, cs.HealthcarePersonOwnEffort3);
            SetCellValue(sheet, i, column7, cs.ReferredToOther3);
            SetCellValue(sheet, i, column8, cs.CrossGroup3);
            i++;
            SetCellValue(sheet, i, 0, "4 - årige");
            SetCellValue(sheet, i, column1, cs.Consultations4);
            SetCellValue(sheet, i, column2, cs.MaternityVisit4);
            SetCellValue(sheet, i, column3, cs.Homevisit4);
            SetCellValue(sheet, i, column4, cs.HomevisitNeed4);
            SetCellValue(sheet, i, column5, cs.AdditionalEffort4);
            SetCellValue(sheet, i, column6, cs.HealthcarePersonOwnEffort4);
            SetCellValue(sheet, i, column7, cs.ReferredToOther4);
            SetCellValue(sheet, i, column8, cs.CrossGroup4);
            i++;
            SetCellValue(sheet, i, 0, "5 - årige");
            SetCellValue(sheet, i, column1, cs.Consultations5);
            SetCellValue(sheet, i, column2, cs.MaternityVisit5);
            SetCellValue(sheet, i, column3, cs.Homevisit5);
            SetCellValue(sheet, i, column4, cs.HomevisitNeed5);
            SetCellValue(sheet, i, column5, cs.AdditionalEffort5);
            SetCellValue(sheet, i, column6, cs.HealthcarePersonOwnEffort5);
            SetCellValue(sheet, i, column7, cs.ReferredToOther5);
            SetCellValue(sheet, i, column8, cs.CrossGroup5);
            i++;
            SetCellValue(sheet, i, 0, "6 - årige");
            SetCellValue(sheet, i, column1, cs.Consultations6);
            SetCellValue(sheet, i, column2, cs.MaternityVisit6);
            SetCellValue(sheet, i, column3, cs.Homevisit6);
            SetCellValue(sheet, i, column4, cs.HomevisitNeed6);
            SetCellValue(sheet, i, column5, cs.AdditionalEffort6);
            SetCellValue(sheet, i, column6, cs.HealthcarePersonOwnEffort6);
            SetCellValue(sheet, i, column7, cs.ReferredToOther6);
            SetCellValue(sheet, i, column8, cs.CrossGroup6);
            i++;
            // Contact status at one year follows the age table. Each question text goes in column
            // 1 and its count from cs goes in column 2 of the same row.
            SetCellValue(sheet, i, 0, "Kontaktstatus ved 1 - årsalderen og uopfyldte servicemål");
            i++;
            SetCellValue(sheet, i, 0, "Kontaktstatus ved 1 - årsalderen");
            SetCellValue(sheet, i, column1, "Antal børn, der har modtaget ét eller ingen besøg af sundhedsplejersken i løbet af det første leveår (registreres ved udgangen af den måned, barnet fylder 1 år)");
            SetCellValue(sheet, i, column2, cs.OneOrNoVisit);
            i++;
            SetCellValue(sheet, i, column1, "Antal børn, der ikke har fået foretaget BOEL-test (registreret enten ved udgangen af den måned, barnet fylder 1 år, eller når BOEL-test burde været foretaget)");
            SetCellValue(sheet, i, column2, cs.BoelVisit);
            i++;
            // This row puts the age labels 0 to 6 in columns 1 to 7, one column further left than
            // the value columns of the age table above.
            SetCellValue(sheet, i, 0, "Antal gravide/børn der har haft færre besøg end de skulle have haft iht. kommunens servicemål");
            SetCellValue(sheet, i, 1, "0-årige");
            SetCellValue(sheet, i, 2, "1-årige");
            SetCellValue(sheet, i, 3, "2-årige");
            SetCellValue(sheet, i, 4, "3-årige");
            SetCellValue(sheet, i, 5, "4-årige");
            SetCellValue(sheet, i, 6, "5-årige");
            SetCellValue(sheet, i, 7, "6-årige");
            i++;
            SetCellValue(sheet, i, 1, "");
            SetCellValue(sheet, i, 2, "");
            SetCellValue(sheet, i, 3, "");
            SetCellValue(sheet, i, 4, "");
            SetCellValue(sheet, i, 5, "");
            SetCellValue(sheet, i, 6, "");
            SetCellValue(sheet, i, 7, "");
            i++;

            // The school table starts here. It has a row for each class level, from "Bh.kl."
            // through "10.kl.", plus "Uden klassetrin" for children without a class level.
            SetCellValue(sheet, i, 0, "Børn i skolealderen");
            i++;
            SetCellValue(sheet, i, 0, "Antal gennemførte samtaler/undersøgelser");
            SetCellValue(sheet, i, 2, "Samtale / u.søgelse");
            SetCellValue(sheet, i, 3, "Samtale / u.søgelse behov");
            SetCellValue(sheet, i, 4, "Børn");
            SetCellValue(sheet, i, 5, "Henvisninger");
            i++;
            SetCellValue(sheet, i, 0, "Konsultationer");
            SetCellValue(sheet, i, 4, "Yderligere indsats");
            SetCellValue(sheet, i, 5, "Sundhedsplejerskens egen indsats");
            SetCellValue(sheet, i, 6, "Henvisning til andre");
            SetCellValue(sheet, i, 7, "Tværfaglige grupper");
            i++;

            // Each class row uses the SchoolKids properties with the matching suffix, such as
            // PreSchool, 1 to 10 or NoClassLevel, in the seven value columns 1 to 7.
            SetCellValue(sheet, i, 0, "Bh.kl.");
            SetCellValue(sheet, i, column1, cs.SchoolKidsConsultationsPreSchool);
            SetCellValue(sheet, i, column2, cs.SchoolKidsConversationExaminationPreSchool);
            SetCellValue(sheet, i, column3, cs.SchoolKidsConversationExaminationNeedPreSchool);
            SetCellValue(sheet, i, column4, cs.SchoolKidsExtendedEffortPreSchool);
            SetCellValue(sheet, i, column5, cs.SchoolKidsOwnEffortPreSchool);
            SetCellValue(sheet, i, column6, cs.SchoolKidsReferredPreSchool);
            SetCellValue(sheet, i, column7, cs.SchoolKidsGroupPreSchool);
            i++;
            SetCellValue(sheet, i, 0, "1.kl.");
            SetCellValue(sheet, i, column1, cs.SchoolKidsConsultations1);
            SetCellValue(sheet, i, column2, cs.SchoolKidsConversationExamination1);
            SetCellValue(sheet, i, column3, cs.SchoolKidsConversationExaminationNeed1);
            SetCellValue(sheet, i, column4, cs.SchoolKidsExtendedEffort1);
            SetCellValue(sheet, i, column5, cs.SchoolKidsOwnEffort1);
            SetCellValue(sheet, i, column6, cs.SchoolKidsReferred1);
            SetCellValue(sheet, i, column7, cs.SchoolKidsGroup1);
            i++;
            SetCellValue(sheet, i, 0, "2.kl.");
            SetCellValue(sheet, i, column1, cs.SchoolKidsConsultations2);
            SetCellValue(sheet, i, column2, cs.SchoolKidsConversationExamination2);
            SetCellValue(sheet, i, column3, cs.SchoolKidsConversationExaminationNeed2);
            SetCellValue(sheet, i, column4, cs.SchoolKidsExtendedEffort2);
            SetCellValue(sheet, i, column5, cs.SchoolKidsOwnEffort2);
            SetCellValue(sheet, i, column6, cs.SchoolKidsReferred2);
            SetCellValue(sheet, i, column7, cs.SchoolKidsGroup2);
            i++;
            SetCellValue(sheet, i, 0, "3.kl.");
            SetCellValue(sheet, i, column1, cs.SchoolKidsConsultations3);
            SetCellValue(sheet, i, column2, cs.SchoolKidsConversationExamination3);
            SetCellValue(sheet, i, column3, cs.SchoolKidsConversationExaminationNeed3);
            SetCellValue(sheet, i, column4, cs.SchoolKidsExtendedEffort3);
            SetCellValue(sheet, i, column5, cs.SchoolKidsOwnEffort3);
            SetCellValue(sheet, i, column6, cs.SchoolKidsReferred3);
            SetCellValue(sheet, i, column7, cs.SchoolKidsGroup3);
            i++;
            SetCellValue(sheet, i, 0, "4.kl.");
            SetCellValue(sheet, i, column1, cs.SchoolKidsConsultations4);
            SetCellValue(sheet, i, column2, cs.SchoolKidsConversationExamination4);
            SetCellValue(sheet, i, column3, cs.SchoolKidsConversationExaminationNeed4);
            SetCellValue(sheet, i, column4, cs.SchoolKidsExtendedEffort4);
            SetCellValue(sheet, i, column5, cs.SchoolKidsOwnEffort4);
            SetCellValue(sheet, i, column6, cs.SchoolKidsReferred4);
            SetCellValue(sheet, i, column7, cs.SchoolKidsGroup4);
            i++;
            SetCellValue(sheet, i, 0, "5.kl.");
            SetCellValue(sheet, i, column1, cs.SchoolKidsConsultations5);
            SetCellValue(sheet, i, column2, cs.SchoolKidsConversationExamination5);
            SetCellValue(sheet, i, column3, cs.SchoolKidsConversationExaminationNeed5);
            SetCellValue(sheet, i, column4, cs.SchoolKidsExtendedEffort5);
            SetCellValue(sheet, i, column5, cs.SchoolKidsOwnEffort5);
            SetCellValue(sheet, i, column6, cs.SchoolKidsReferred5);
            SetCellValue(sheet, i, column7, cs.SchoolKidsGroup5);
            i++;
            SetCellValue(sheet, i, 0, "6.kl.");
            SetCellValue(sheet, i, column1, cs.SchoolKidsConsultations6);
            SetCellValue(sheet, i, column2, cs.SchoolKidsConversationExamination6);
            SetCellValue(sheet, i, column3, cs.SchoolKidsConversationExaminationNeed6);
            SetCellValue(sheet, i, column4, cs.SchoolKidsExtendedEffort6);
            SetCellValue(sheet, i, column5, cs.SchoolKidsOwnEffort6);
            SetCellValue(sheet, i, column6, cs.SchoolKidsReferred6);
            SetCellValue(sheet, i, column7, cs.SchoolKidsGroup6);
            i++;
            SetCellValue(sheet, i, 0, "7.kl.");
            SetCellValue(sheet, i, column1, cs.SchoolKidsConsultations7);
            SetCellValue(sheet, i, column2, cs.SchoolKidsConversationExamination7);
            SetCellValue(sheet, i, column3, cs.SchoolKidsConversationExaminationNeed7);
            SetCellValue(sheet, i, column4, cs.SchoolKidsExtendedEffort7);
            SetCellValue(sheet, i, column5, cs.SchoolKidsOwnEffort7);
            SetCellValue(sheet, i, column6, cs.SchoolKidsReferred7);
            SetCellValue(sheet, i, column7, cs.SchoolKidsGroup7);
            i++;
            SetCellValue(sheet, i, 0, "8.kl.");
            SetCellValue(sheet, i, column1, cs.SchoolKidsConsultations8);
            SetCellValue(sheet, i, column2, cs.SchoolKidsConversationExamination8);
            SetCellValue(sheet, i, column3, cs.SchoolKidsConversationExaminationNeed8);
            SetCellValue(sheet, i, column4, cs.SchoolKidsExtendedEffort8);
            SetCellValue(sheet, i, column5, cs.SchoolKidsOwnEffort8);
            SetCellValue(sheet, i, column6, cs.SchoolKidsReferred8);
            SetCellValue(sheet, i, column7, cs.SchoolKidsGroup8);
            i++;
            SetCellValue(sheet, i, 0, "9.kl.");
            SetCellValue(sheet, i, column1, cs.SchoolKidsConsultations9);
            SetCellValue(sheet, i, column2, cs.SchoolKidsConversationExamination9);
            SetCellValue(sheet, i, column3, cs.SchoolKidsConversationExaminationNeed9);
            SetCellValue(sheet, i, column4, cs.SchoolKidsExtendedEffort9);
            SetCellValue(sheet, i, column5, cs.SchoolKidsOwnEffort9);
            SetCellValue(sheet, i, column6, cs.SchoolKidsReferred9);
            SetCellValue(sheet, i, column7, cs.SchoolKidsGroup9);
            i++;
            SetCellValue(sheet, i, 0, "10.kl.");
            SetCellValue(sheet, i, column1, cs.SchoolKidsConsultations10);
            SetCellValue(sheet, i, column2, cs.SchoolKidsConversationExamination10);
            SetCellValue(sheet, i, column3, cs.SchoolKidsConversationExaminationNeed10);
            SetCellValue(sheet, i, column4, cs.SchoolKidsExtendedEffort10);
            SetCellValue(sheet, i, column5, cs.SchoolKidsOwnEffort10);
            SetCellValue(sheet, i, column6, cs.SchoolKidsReferred10);
            SetCellValue(sheet, i, column7, cs.SchoolKidsGroup10);
            i++;
            SetCellValue(sheet, i, 0, "Uden klassetrin");
            SetCellValue(sheet, i, column1, cs.SchoolKidsConsultationsNoClassLevel);
            SetCellValue(sheet, i, column2, cs.SchoolKidsConversationExaminationNoClassLevel);
            SetCellValue(sheet, i, column3, cs.SchoolKidsConversationExaminationNeedNoClassLevel);
            SetCellValue(sheet, i, column4, cs.SchoolKidsExtendedEffortNoClassLevel);
            SetCellValue(sheet, i, column5, cs.SchoolKidsOwnEffortNoClassLevel);
            SetCellValue(sheet, i, column6, cs.SchoolKidsReferredNoClassLevel);
            SetCellValue(sheet, i, column7, cs.SchoolKidsGroupNoClassLevel);
            i++;

            // Group activities get one row per group type. Column 1 holds the groups started,
            // column 2 the participating adults and column 3 the meetings, in the order of the
            // header row above.
            SetCellValue(sheet, i, 0, "Gruppeaktiviteter");
            i++;
            SetCellValue(sheet, i, column1, "Antal grupper påbegyndt i løbet af registreringsåret");
            SetCellValue(sheet, i, column2, "Antal deltagende voksne");
            SetCellValue(sheet, i, column3, "Antal møder sundhedsplejersken har deltaget i");
            i++;
            SetCellValue(sheet, i, 0, "Vordende forældre");
            SetCellValue(sheet, i, column1, cs.GroupActivitiesAwaitingParentsStarted);
            SetCellValue(sheet, i, column2, cs.GroupActivitiesAwaitingParentsParticipants);
            SetCellValue(sheet, i, column3, cs.GroupActivitiesAwaitingParentsMeetings);
            i++;
            SetCellValue(sheet, i, 0, "Mødregrupper");
            SetCellValue(sheet, i, column1, cs.GroupActivitiesMotherGroupsStarted);
            SetCellValue(sheet, i, column2, cs.GroupActivitiesMotherGroupsParticipants);
            SetCellValue(sheet, i, column3, cs.GroupActivitiesMotherGroupsMeetings);
            i++;
            SetCellValue(sheet, i, 0, "Fædregrupper");
            SetCellValue(sheet, i, column1, cs.GroupActivitiesFatherGroupsStarted);
            SetCellValue(sheet, i, column2, cs.GroupActivitiesFatherGroupsParticipants);
            SetCellValue(sheet, i, column3, cs.GroupActivitiesFatherGroupsMeetings);
            i++;
            SetCellValue(sheet, i, 0, "Forældregrupper");
            SetCellValue(sheet, i, column1, cs.GroupActivitiesParentGroupsStarted);
            SetCellValue(sheet, i, column2, cs.GroupActivitiesParentGroupsParticipants);
            SetCellValue(sheet, i, column3, cs.GroupActivitiesParentGroupsMeetings);
            i++;
            SetCellValue(sheet, i, 0, "Specialgrupper");
            SetCellValue(sheet, i, column1, cs.GroupActivitiesSpecialGroupsStarted);
            SetCellValue(sheet, i, column2, cs.GroupActivitiesSpecialGroupsParticipants);
            SetCellValue(sheet, i, column3, cs.GroupActivitiesSpecialGroupsMeetings);
            i++;

            // Other arrangements use only two value columns: meetings in column 1 and adults
            // attending in column 2.
            SetCellValue(sheet, i, 0, "Øvrige arrangementer for familierne med deltagelse af sundhedsplejersken");
            i++;
            SetCellValue(sheet, i, column1, "Antal aftalte arrangementer/ møder");
            SetCellValue(sheet, i, column2, "Antal fremmødte voksne");
            i++;
            SetCellValue(sheet, i, 0, "Vordende forældre");
            SetCellValue(sheet, i, column1, cs.OtherMeetingsAwaitingParentsMeetings);
            SetCellValue(sheet, i, column2, cs.OtherMeetingsAwaitingParentsParticipants);
            i++;
            SetCellValue(sheet, i, 0, "Åbent hus");
            SetCellValue(sheet, i, column1, cs.OtherMeetingsOpenHouseMeetings);
            SetCellValue(sheet, i, column2, cs.OtherMeetingsOpenHouseParticipants);
            i++;
            SetCellValue(sheet, i, 0, "Andre initiativer overfor familier");
            SetCellValue(sheet, i, column1, cs.OtherMeetingsOtherInitiativeMeetings);
            SetCellValue(sheet, i, column2, cs.OtherMeetingsOtherInitiativeParticipants);
            i++;

            // The assistance table has its headers for daycare, institutions and schools in
            // columns 1 to 3. Each following row reads the Daycare, Institution and School
            // variants of one kind of cs property.
            SetCellValue(sheet, i, 0, "Bistand til dagpleje, daginstitutioner og skoler");
            i++;
            SetCellValue(sheet, i, column1, "Dagpleje");
            SetCellValue(sheet, i, column2, "Daginstitutioner");
            SetCellValue(sheet, i, column3, "Skoler");
            i++;
            SetCellValue(sheet, i, 0, "Antal rutinemæssige besøg");
            SetCellValue(sheet, i, column1, cs.AssistVisitDaycare);
            SetCellValue(sheet, i, column2, cs.AssistVisitInstitution);
            SetCellValue(sheet, i, column3, cs.AssistVisitSchool);
            i++;
            SetCellValue(sheet, i, 0, "Konsulent: sundhed og trivsel");
            SetCellValue(sheet, i, column1, cs.AssistConsultantHealthDaycare);
            SetCellValue(sheet, i, column2, cs.AssistConsultantHealthInstitution);
            SetCellValue(sheet, i, column3, cs.AssistConsultantHealthSchool);
            i++;
            SetCellValue(sheet, i, 0, "Konsulent: hygiejne");
            SetCellValue(sheet, i, column1, cs.AssistConsultantHygeneDaycare);
            SetCellValue(sheet, i, column2, cs.AssistConsultantHygeneInstitution);
            SetCellValue(sheet, i, column3, cs.AssistConsultantHygeneSchool);
            i++;
            SetCellValue(sheet, i, 0, "Konsulent:konkret rådgivning børn");
            SetCellValue(sheet, i, column1, cs.AssistConsultantAdviceDaycare);
            SetCellValue(sheet, i, column2, cs.AssistConsultantAdviceInstitution);
            SetCellValue(sheet, i, column3, cs.AssistConsultantAdviceSchool);
            i++;
            SetCellValue(sheet, i, 0, "Sundhedspædagogisk aktivitet");
            SetCellValue(sheet, i, column1, cs.AssistActivityDaycare);
            SetCellValue(sheet, i, column2, cs.AssistActivityInstitution);
            // No increment follows this last row, because no further rows are written below it.
            SetCellValue(sheet, i, column3, cs.AssistActivitySchool);

            SetCellValue(sheet, descriptionRow, 0, "");

            // The description goes into the row reserved as descriptionRow (row 9) only after the
            // whole grid has been written, with nothing written after it.
            SetCellValue(sheet, descriptionRow, 0, r.Description);

            // The finished workbook is passed to the inherited save-and-open method, just as
            // ExportLocalStatistics does.
            ExcelHelper.SaveAndOpenWorkBook(wb);
        }
    }
}
