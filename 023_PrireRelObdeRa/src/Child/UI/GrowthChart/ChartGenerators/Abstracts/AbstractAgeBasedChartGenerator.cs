/*
 * Places growth measurements on an age-based x axis. The birth date is derived once from the
 * child's Cpr, and each helper turns a measurement date into an x position measured from that
 * date. The helpers differ in what one major x step stands for (a year, three months or one
 * month), or they count weeks directly; any leftover days are spread linearly across one month's
 * share of a step. Subclasses choose a helper in getXValue and may narrow include. Without
 * overrides, every measurement is included and placed on the year scale.
 */
using System;
using PrireRel.Framework;
using PrireRel.ObdeRa.Child.BM.GrowthChart;
using PrireRel.ObdeRa.Child.DL;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts {
    public abstract class AbstractAgeBasedChartGenerator : AbstractGrowthChartGenerator {
        /// <summary>
        /// Assigned in the constructor and used as the origin by every scale helper, so all x
        /// positions of one chart share the same starting point.
        /// </summary>
        protected DateTime birthDate;

        public AbstractAgeBasedChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider,
            int prematureOffset)
            : base(childObj, referenceLinesProvider, prematureOffset) {
            // Runs after the base constructor call, so _childObj is available here.
            birthDate = AgeCalculator.CprToDate(_childObj.Cpr);
        }


        /// <summary>
        /// Default accepts every measurement; subclasses override this to leave out records without
        /// a value for their y axis.
        /// </summary>
        public override Boolean include(JournalSchemaGrowthChartDataObject data) {
            return true;
        }

        /// <summary>
        /// doOffset is ignored here, so the year scale never applies the premature offset.
        /// </summary>
        public override double getXValue(JournalSchemaGrowthChartDataObject data, bool doOffset) {
            return CalcByYearScale(data);
        }

        private double CalcByYearScale(JournalSchemaGrowthChartDataObject data) {
            double xAxisValue = 0;
            // Starts from CalcAge's value for the measurement date, then adds month and day
            // fractions on top of it.
            double age = AgeCalculator.CalcAge(_childObj.Cpr, data.MeassurementDate);
            xAxisValue += age;
            // Now add months
            double monthsBetwween = AgeCalculator.MonthsBetween(birthDate, data.MeassurementDate) % 12;
            // Only the months beyond whole years count. If MonthsBetween is 27, the remainder is
            // 3, and with a major step of 1 each month is 1/12, so 0.25 is added.
            double majorStepValue = getXmajorStep()/12.0;
            xAxisValue += monthsBetwween*majorStepValue;
            // Now add days
            double daySpan = majorStepValue/DateTime.DaysInMonth(data.MeassurementDate.Year, data.MeassurementDate.Month);

            // Day-of-month difference, wrapped into the measurement month. Born on the 20th and
            // measured on 5 March gives 5 - 20 = -15, plus 31 days = 16.
            double daysBetween = data.MeassurementDate.Day - birthDate.Day;
            if (daysBetween < 0) {
                daysBetween += DateTime.DaysInMonth(data.MeassurementDate.Year, data.MeassurementDate.Month);
            }
            // Each day is one month's share of a step divided by the length of the measurement
            // month. Sixteen days in a 31-day month with a step of 1 add 16/31/12 ≈ 0.043.
            xAxisValue += daySpan*daysBetween;
            return xAxisValue;
        }

        internal double CalcBy3MonthsScale(JournalSchemaGrowthChartDataObject data) {
            double xAxisValue = 0;
            double months = AgeCalculator.MonthsBetween(birthDate, data.MeassurementDate);
            // One major step spans three months: with a step of 1, seven months place the point at
            // 7/3 ≈ 2.33 before the day fraction is added.
            double majorStepValue = getXmajorStep()/3.0;
            xAxisValue += months*majorStepValue;
            // Now add days
            double daySpan = majorStepValue/DateTime.DaysInMonth(data.MeassurementDate.Year, data.MeassurementDate.Month);

            // Same day wrap as the year scale, but each day is a third of a step divided by the
            // length of the measurement month.
            double daysBetween = data.MeassurementDate.Day - birthDate.Day;
            if (daysBetween < 0) {
                daysBetween += DateTime.DaysInMonth(data.MeassurementDate.Year, data.MeassurementDate.Month);
            }
            xAxisValue += daySpan*daysBetween;
            return xAxisValue;
        }

        internal double CalcByMonthScale(JournalSchemaGrowthChartDataObject data, int prematureOffset) {
            // The measurement date is moved by prematureOffset days before anything is measured,
            // so both the month count and the day fraction use the shifted date; an offset of 0
            // leaves the date as it is.
            DateTime targetDate = data.MeassurementDate.AddDays(prematureOffset);
            double xAxisValue = 0;
            double months = AgeCalculator.MonthsBetween(birthDate, targetDate);
            double majorStepValue = getXmajorStep();
            // Each month is one full major step. With a step of 1, if MonthsBetween returns 3 for
            // a child born on 10 January and measured on 25 April, the day part adds (25 - 10)/30
            // = 0.5, giving 3.5.
            xAxisValue += majorStepValue*months;
            // Now add days
            double daySpan = majorStepValue/DateTime.DaysInMonth(targetDate.Year, targetDate.Month);

            double daysBetween = targetDate.Day - birthDate.Day;
            if (daysBetween < 0) {
                daysBetween += DateTime.DaysInMonth(targetDate.Year, targetDate.Month);
            }
            xAxisValue += daySpan*daysBetween;
            return xAxisValue;
        }

        internal double CalcByPrematureWeekScale(DateTime measurementDate, int prematureOffset) {
            // The offset is added as a constant number of weeks instead of moving the date. With
            // prematureOffset = -56, (280 - 56)/7 = 32 weeks are added to the weeks since birth.
            double weekOffset = (280 + prematureOffset)/7.0;
            double weeks = AgeCalculator.WeeksBetween(birthDate, measurementDate);
            weeks += weekOffset;
            return weeks;
        }

        internal double CalcByWeekScale(JournalSchemaGrowthChartDataObject data) {
            // Unshifted week position, the same as passing an offset of 0.
            return CalcByWeekScale(data, 0);
        }

        internal double CalcByWeekScale(JournalSchemaGrowthChartDataObject data, int prematureOffset) {
            // Here the offset moves the date instead of adding a constant, so the result is
            // whatever WeeksBetween returns for the shifted date, with no day fraction added.
            DateTime targetDate = data.MeassurementDate.AddDays(prematureOffset);
            double weeks = AgeCalculator.WeeksBetween(birthDate, targetDate);
            return weeks;
        }
    }
}
