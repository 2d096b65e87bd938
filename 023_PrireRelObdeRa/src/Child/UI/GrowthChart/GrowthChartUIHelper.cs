/*
 * Static helpers that collect a child's growth measurements and draw them into a
 * GrowthChartControl. GeneratePointsFromChildObject takes one data object per active course, from
 * that course's last header, and creates a course first when none is active. DrawChart then clears
 * the control and adds the generator's reference lines, the measured curve and the titles, limits
 * and steps the generator holds. CalculateBMI turns weight in kg and height in cm into kg/m².
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Controls.Graph;
using static PrireRel.Framework.Statics;
using PrireRel.Journal;
using PrireRel.ObdeRa;
using PrireRel.ObdeRa.Child.BM.GrowthChart;
using log4net;
using System.Reflection;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart
{
    public class GrowthChartUIHelper
    {
        private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        public static List<JournalSchemaGrowthChartDataObject> GeneratePointsFromChildObject(ChildObject childObject)
        {
            // Builds a business manager for the child from the shared DataManagerFactory managers
            // and hands it to the overload below.
            return GeneratePointsFromChildObject(new GrowthChartBusinessManager(childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager));
        }

        public static List<JournalSchemaGrowthChartDataObject> GeneratePointsFromChildObject(GrowthChartBusinessManager bmGrowth)
        {
            List<JournalSchemaGrowthChartDataObject> growthChartObjects = new List<JournalSchemaGrowthChartDataObject>();

            log.Debug("getActiveCourses begin");
            JournalSchemaCourseObject[] actCourses = bmGrowth.getActiveCourses();
            log.Debug("getActiveCourses end");
            // With no active course, one is created for the logged-in user and the list is fetched
            // again, so a new child gets a course before any data is read.
            if (actCourses.Length == 0)
            {
                log.Debug("newCourseObject begin");
                bmGrowth.newCourseObject(TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Vækst skema");
                actCourses = bmGrowth.getActiveCourses();
                log.Debug("newCourseObject end");
            }

            foreach (JournalSchemaCourseObject c in actCourses)
            {
                JournalSchemaDataHeaderObject h = null;
                JournalSchemaDataHeaderObject[] hs = bmGrowth.getHeaders(c);
                // Only the last header in the returned order is used, so each course adds at most
                // one object, and a course without headers adds none. Example: headers [h1, h2,
                // h3] yield h3's data alone.
                if (hs.Length != 0)
                {
                    h = hs[hs.Length - 1];
                    JournalSchemaGrowthChartDataObject growthChartObject = (JournalSchemaGrowthChartDataObject)bmGrowth.getDataObject(h);
                    growthChartObjects.Add(growthChartObject);
                }
            }
            return growthChartObjects;
        }

        public static void DrawChart(GrowthChartControl ctrl, AbstractGrowthChartGenerator generator, List<JournalSchemaGrowthChartDataObject> growthChartObjects)
        {
            log.Debug("ReDrawing the chart+++");

            if (generator == null)
            {
                log.Debug("Generator is null - aborting chart re-drawing.");
                return;
            }

            log.Debug("Removing all existing curves.");
            // Clearing first keeps curves from an earlier draw from piling up when the chart is
            // redrawn.
            ctrl.clearCurveList();

            PrireRelLineItem[] refs = generator.ReferenceLines;
            if (refs != null)
            {
                foreach (PrireRelLineItem l in refs)
                {
                    if (l != null)
                        ctrl.addCurve(l);
                }
            }

            String title = generator.getTitle();
            if (title == "" || title == null)
                title = generator.name;

            log.Debug(string.Format("Chart Title : {0}", title));
            ctrl.ChartTitle = title;

            // When enabled, the data is drawn twice: once with the premature offset as a reference
            // curve, then as the normal curve below.
            if (generator.ShowPrematureOffsetAsReference)
            {
                PrireRelPointPairList prematureData = generator.setData(growthChartObjects, true);
                ctrl.addCurve(generator.getDataLine(prematureData, true));
            }

            PrireRelPointPairList pointsShifted = generator.setData(growthChartObjects, false);
            ctrl.addCurve(generator.getDataLine(pointsShifted));

            ctrl.XAxisTitle = generator.getXAxisTitle() != null ? generator.getXAxisTitle() : "";
            ctrl.YAxisTitle = generator.getYAxisTitle() != null ? generator.getYAxisTitle() : "";

            // Auto-scaling is turned off before the fixed limits and steps from the generator are
            // assigned.
            ctrl.IsXScaleAuto = false;
            ctrl.IsYScaleAuto = false;

            ctrl.XAxisMax = generator.getXAxisMax();
            ctrl.XAxisMin = generator.getXAxisMin();
            ctrl.YAxisMax = generator.getYAxisMax();
            ctrl.YAxisMin = generator.getYAxisMin();
            ctrl.XMajorStep = generator.getXmajorStep();
            ctrl.XMinorStep = generator.getXminorStep();
            ctrl.YMajorStep = generator.getYmajorStep();
            ctrl.YMinorStep = generator.getYminorStep();

            log.Debug("Chart ReDrawn!!!");
        }

        /// <summary>
        /// Weight / height / height * 10000 gives kg/m² from cm: 20 kg at 110 cm gives 20 / 12100 *
        /// 10000 ≈ 16.53.
        /// </summary>
        public static double CalculateBMI(JournalSchemaGrowthChartDataObject objGrowth)
        {
            return
                (
                    (
                        (
                            ((objGrowth.WeightInKg / objGrowth.HeightInCm)) / objGrowth.HeightInCm
                        ) * 10000
                    )
                );
        }

        public static string CalculateBMIAsString(JournalSchemaGrowthChartDataObject objGrowth)
        {
            // Formats with two decimals in the current culture, so the decimal separator may be a
            // comma.
            return CalculateBMI(objGrowth).ToString("0.00");
        }
    }
}
