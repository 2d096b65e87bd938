/*
 * Sends continuations, activities, child and parent journals and child statistics to a
 * TMCrystalReportsPrinter, creating a new printer for each call or each item printed. The
 * continuation, activity and journal methods set the wait cursor, return early on null input and
 * set the arrow cursor again after printing. Single-item overloads wrap their argument in an array
 * and reuse the batch method. Report folders are built from the application base directory.
 * GetSchoolName reads entity relations and class records through DataManagerFactory to build a
 * school label for a child.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using System.Linq;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Activity.DL;

using System.Diagnostics;
using PrireRel.ObdeRa.Child.BM;
using PrireRel.ObdeRa.Child.BM.Statistics;
using PrireRel.ObdeRa.Relation.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.Data;
using PrireRel.Interfaces;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Print
{
    public class PrintHelper
    {
        #region Print Continuations

        public static void PrintContinuation(ContinuationItem contItem)
        {
            // Wraps the single item in a one-element array so it takes the same path as a batch.
            PrintContinuations(new List<ContinuationItem>() { contItem }.ToArray());
        }

        public static void PrintContinuations(ContinuationItem[] contItems)
        {
            Cursor.Current = Cursors.WaitCursor;
            if (contItems == null) return;
            TMCrystalReportsPrinter printer = new TMCrystalReportsPrinter();
            printer.PrintContinuation(contItems);
            Cursor.Current = Cursors.Arrow;
        }

        #endregion


        #region Print Activities

        public static void PrintActivity(ActivityObject actItem)
        {
            if (actItem == null) return;
            PrintActivities(new List<ActivityObject>() { actItem }.ToArray());
        }

        public static void PrintActivities(IEnumerable<ActivityObject> actItems)
        {
            Cursor.Current = Cursors.WaitCursor;
            if (actItems == null) return;
            // Copies the sequence into a list only to count it, so an empty sequence prints
            // nothing.
            if (new List<ActivityObject>(actItems).Count == 0) return;
            TMCrystalReportsPrinter printer = new TMCrystalReportsPrinter();
            printer.PrintActivities(actItems);
            Cursor.Current = Cursors.Arrow;
        }

        #endregion


        #region Print Child

        public static void PrintJournal(ChildObject childObj)
        {
            Cursor.Current = Cursors.WaitCursor;
            if (childObj == null) return;
            TMCrystalReportsPrinter printer = new TMCrystalReportsPrinter();
            printer.PrintJournal(childObj);
            Cursor.Current = Cursors.Arrow;
        }

        public static void PrintJournal(ChildObject[] childObjs)
        {
            Cursor.Current = Cursors.WaitCursor;
            if (childObjs == null) return;

            foreach (ChildObject child in childObjs)
            {
                // Each child gets its own printer and its own PrintJournal call, so each journal
                // is printed separately.
                TMCrystalReportsPrinter printer = new TMCrystalReportsPrinter();
                printer.PrintJournal(child);
            }

            Cursor.Current = Cursors.Arrow;
        }

        public static void PrintChildStatistics(ChildStatisticResultObject[] res, Report r)
        {
            TMCrystalReportsPrinter printer = new TMCrystalReportsPrinter();
            // The full report file is the child statistics folder plus the report's file name, for
            // example FileName "Ages.rpt" gives BaseDirectory +
            // "Reports\Child\Statistics\Ages.rpt".
            printer.PrintChildStatistics(res, ReportChildPath + @"\" + r.FileName);
        }
        /// <summary>
        /// Here p is already a full report path and goes unchanged to StandardPrint together with
        /// the dataset.
        /// </summary>
        public static void PrintChildStatistics(DataSet ds, string p)
        {
            TMCrystalReportsPrinter printer = new TMCrystalReportsPrinter();
            printer.StandardPrint(p, ds);
        }

        #endregion


        #region Print Helper Methods

        public static string ReportsPath
        {
            get
            {
                // A process name containing "vshost" means the Visual Studio hosting process, so
                // the path climbs three folders from the build output to the project's
                // Print\Reports folder.
                if (Process.GetCurrentProcess().ProcessName.Contains("vshost")) // Application started from studio
                {
                    return AppDomain.CurrentDomain.BaseDirectory + @"..\..\..\PrireRel.ObdeRa\Print\Reports";
                }
                // BaseDirectory normally ends with a separator, so "Reports" is appended directly.
                return AppDomain.CurrentDomain.BaseDirectory + "Reports";
            }
        }
        public static string ReportChildPath
        {
            get
            {
                // The child and healthcare statistics folders are both subfolders of ReportsPath,
                // so they follow its switch between output folder and project folder.
                return ReportsPath + @"\Child\Statistics";
            }
        }
        public static string HealthcareReportPath
        {
            get
            {
                return ReportsPath + @"\Healthcare\Statistics";
            }
        }

        #endregion


        #region ParentPrint

        public static void PrintJournal(ParentObject parentObject)
        {
            Cursor.Current = Cursors.WaitCursor;
            if (parentObject == null) return;
            TMCrystalReportsPrinter printer = new TMCrystalReportsPrinter();
            printer.PrintJournal(parentObject);
            Cursor.Current = Cursors.Arrow;
        }

        public static void PrintJournal(ParentObject[] parentObjects)
        {
            Cursor.Current = Cursors.WaitCursor;
            if (parentObjects == null) return;
            // An empty array returns here before any printer is created.
            if (parentObjects.Length == 0) return;

            foreach (ParentObject parent in parentObjects)
            {
                TMCrystalReportsPrinter printer = new TMCrystalReportsPrinter();
                printer.PrintJournal(parent);
            }

            Cursor.Current = Cursors.Arrow;
        }

        public static string GetSchoolName(ChildObject _objChild)
        {
            // These filters select relations in which the child is the slave and the master is a
            // class.
            DataFilterList filters = new DataFilterList();
            filters.Add(new SingleFieldFilter("slaveId", _objChild.ChildId));
            filters.Add(new SingleFieldFilter("masterType", EntityType.Class));
            ArrayList alRelations = DataManagerFactory.entityRelationDataManager.GetDataList(filters).ToArrayList();
            string school = "";
            // Each relation found overwrites school, so the last class read wins; with no relation
            // the empty string is returned.
            foreach (EntityRelationObject relObj in alRelations)
            {
                ClassObject classObj = (ClassObject)DataManagerFactory.classDataManager.GetObjectByID(relObj.MasterId.ToString());
                // Relations whose class record is not found are skipped.
                if (classObj != null)
                {
                    // Level and branch are joined with no space, for example School "Nord",
                    // ClassLevel 3 and ClassBranch "B" give "Nord 3B".
                    school = classObj.School + " " + classObj.ClassLevel + classObj.ClassBranch;
                }
            }

            return school;
        }



        #endregion
    }
}
