using log4net;
using NullableTypes;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Reflection;
using PrireRel.Controls.Graph;
using PrireRel.ObdeRa.Child.BM.GrowthChart;
using PrireRel.ObdeRa.Child.DL;
using ZedGraph;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts
{
    public abstract class AbstractGrowthChartGenerator
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        protected ChildObject _childObj;
        internal string _strTitle;
        internal string _strXTitle;
        internal string _strYTitle;
        internal string _strXFormat;
        internal string _strYFormat;

        internal double _dblXMin;
        internal double _dblXMax;
        internal double _dblYMin;
        internal double _dblYMax;

        internal double _xmajorStep;
        internal double _xminorStep;
        internal double _ymajorStep;
        internal double _yminorStep;

        private PrireRelLineItem[] referenceLines;

        public abstract bool include(JournalSchemaGrowthChartDataObject data);

        public abstract double getXValue(JournalSchemaGrowthChartDataObject data, bool doOffset);

        public abstract double getYValue(JournalSchemaGrowthChartDataObject data);

        public abstract string getReferenceLineResourceFileName();

        public abstract string getName();

        public AbstractGrowthChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider, 
            int prematureOffset)
        {
            _childObj = childObj;

            // The reference lines are fetched before PrematureOffset is assigned. A provider that
            // reads PrematureOffset or BornPrematurely from this generator therefore sees 0 and
            // false. Fields initialised in a derived constructor body are also not yet set at this
            // point.
            this.referenceLines = referenceLinesProvider.getReferenceLines(this);
            this.PrematureOffset = prematureOffset;
        }

        public int PrematureOffset { get; private set; }

        public bool BornPrematurely
        {
            // Any non-zero offset counts as premature, including a negative one.
            get { return this.PrematureOffset != 0; }
        }

        public virtual bool ShowPrematureOffsetAsReference
        {
            // This defaults to showing the premature reference whenever there is an offset.
            // Derived charts may override it to hide that reference.
            get { return BornPrematurely; }
        }
       
        public double YminorStep
        {
          get { return _yminorStep;}
          set  {_yminorStep = value;}
        }

        public double YmajorStep
        {
          get { return _ymajorStep; }
          set  {_ymajorStep = value;}
        }

        public double XminorStep
        {
          get  { return _xminorStep; }
          set  {_xminorStep = value;}
        }

        public double XmajorStep
        {
            get  { return _xmajorStep;}
            set  {_xmajorStep = value;}
        }

        public PrireRelLineItem[] ReferenceLines
        {
            get { return referenceLines; }
        }
        
        /// <summary>
        /// Returns true if the child is a boy
        /// </summary>
        /// <returns>True if the child is male</returns>
        public bool isBoy()
        {
            switch (_childObj.Gender)
            {
                case (int)Gender.Girl:
                    return false;
                case (int)Gender.Boy:
                    return true;
                // When the sex is unknown or not one of the listed values, it is taken from the
                // parity of the last character of Cpr. An odd digit means boy and an even digit
                // means girl, so "…7" gives true and "…4" gives false.
                case (int)Gender.Unknown:
                default:
                    // An empty Cpr makes Substring throw ArgumentOutOfRangeException, and a null
                    // Cpr throws NullReferenceException.
                    string strLastDigit = _childObj.Cpr.Substring(_childObj.Cpr.Length - 1);
                    // int.Parse throws FormatException if the last character is not a digit.
                    if (int.Parse(strLastDigit) % 2 != 0)
                        return true;
                    return false;
            }
        }

        public string name
        {
            get { return getName(); }
        }

        /// <summary>
        /// Returns the title of the Graph Title
        /// </summary>
        /// <returns>String, the title</returns>
        public virtual string getTitle()
        {
            return _strTitle;
        }

        /// <summary>
        /// Returns the graph's X Axis Title
        /// </summary>
        /// <returns>String, the x axis title</returns>
        public virtual string getXAxisTitle()
        {
            return _strXTitle;
        }

        /// <summary>
        /// Returns the graph's Y Axis Title
        /// </summary>
        /// <returns>String, the y axis title</returns>
        public virtual string getYAxisTitle()
        {
            return _strYTitle;
        }

        /// <summary>
        /// Returns the value of the minimum X axis value
        /// </summary>
        /// <returns>Double, the minimum x axis value</returns>
        public virtual double getXAxisMin()
        {
            return _dblXMin;
        }

        /// <summary>
        /// Returns the maximum x axis value
        /// </summary>
        /// <returns>Double, the maximum x axis value</returns>
        public virtual double getXAxisMax()
        {
            return _dblXMax;
        }

        /// <summary>
        /// Returns the minimum y axis value
        /// </summary>
        /// <returns>Double, the minimum y axis value</returns>
        public virtual double getYAxisMin()
        {
            return _dblYMin;
        }

        /// <summary>
        /// Returns the maximum y axis value
        /// </summary>
        /// <returns>Double, the maximum y axis value</returns>
        public virtual double getYAxisMax()
        {
            return _dblYMax;
        }

        /// <summary>
        /// Returns the graph's X axis major ticks value
        /// </summary>
        /// <returns>Double, the x axis ticks</returns>
        public virtual double getXmajorStep()
        {
            return _xmajorStep;
        }

        /// <summary>
        /// Returns the graph's X axis minor ticks value
        /// </summary>
        /// <returns>Double, the x axis minor ticks</returns>
        public virtual double getXminorStep()
        {
            return _xminorStep;
        }

        /// <summary>
        /// Returns the graph's Y axis major ticks value
        /// </summary>
        /// <returns>Double, the y axis major ticks</returns>
        public virtual double getYmajorStep()
        {
            return _ymajorStep;
        }

        /// <summary>
        /// Returns the graph's Y axis minor ticks value
        /// </summary>
        /// <returns>Double, the y axis minor ticks</returns>
        public virtual double getYminorStep()
        {
            return _yminorStep;
        }

        /// <summary>
        /// Returns the format as a string to show the ticks on the X axis.
        /// </summary>
        /// <returns>String, the x axis tick display format, i.e "d" or "n1"</returns>
        public virtual string getXFormat()
        {
            return _strXFormat;
        }

        /// <summary>
        /// Returns the format of the Y axis ticks.
        /// </summary>
        /// <returns>String, the y axis tick display format, i.e "d" or "n1"</returns>
        public virtual string getYFormat()
        {
            return _strYFormat;
        }

        /// <summary>
        /// Sets up the data for the graph based on the given growthChartObjects. Stat containing all
        /// the points will be in the form x,y
        /// </summary>
        /// <param name="growthChartObjects">List, contains JournalSchemaGrowthChartDataObject objects</param>
        /// <param name="doOffset">Whether the x value is offset</param>
        /// <returns>PointPairList, the list of all the points to be graphed</returns>
        public PrireRelPointPairList setData(System.Collections.Generic.List<JournalSchemaGrowthChartDataObject> growthChartObjects, bool doOffset)
        {
            // Stat containing all the points in the form x,y
            var pointPairList = new PrireRelPointPairList();

            // xValues for points
            double xValue = 0.0;
            // yValues for points
            double yValue = 0.0;

            // We need to sort the list ascending on the measurementdate
            var vacListToSearch = new ArrayList();
            // The measurements are copied into a separate ArrayList, so sorting never reorders the
            // caller's list.
            vacListToSearch.AddRange(growthChartObjects);
            // ArrayList.Sort is not stable, so two measurements with the same date may come out in
            // either order. Points are connected in this order, so the line follows the
            // measurement date.
            vacListToSearch.Sort(new JournalSchemaGrowthChartDataObjectSorter());

            // Excluded measurements leave no point and no gap marker. The line runs straight from
            // the previous included point to the next one.
            foreach (JournalSchemaGrowthChartDataObject vac in vacListToSearch)
            {
                if (include(vac))
                {
                    // Get x and y values
                    double currentX = getXValue(vac, doOffset);
                    double currentY = getYValue(vac);

                    // For the point pairs to make sense they will not accept 0.0 as a value so this check will fix that.
                    if (Math.Abs(currentX) > double.Epsilon)
                    {
                        xValue = currentX;
                    }
                    else
                    {
                        log.Debug("Ignoring X value = " + currentX);
                    }

                    // xValue and yValue are carried over independently, so a point can mix a new X
                    // with an old Y.
                    if (Math.Abs(currentY) > double.Epsilon)
                    {
                        yValue = currentY;
                    }
                    else
                    {
                        log.Debug("Ignoring Y value = " + currentY);
                    }

                    // Create the point pair and add it to the PairList
                    var pair = new PrireRelPointPair(xValue, yValue);

                    // Set the formatting for the Y Value of the ToolTip only, so when the Nested charts is used the Y format is kept for each specific chart
                    // Otherwise all the charts will save the last items formatting data
                    pair.YFormat = getYFormat(); // The format for the YTooltip
                    // The formats are copied onto each pair when it is built. Changing the
                    // generator's formats afterwards does not alter points that already exist.
                    pair.XFormat = getXFormat();

                    // Set the note of the point pair
                    pair.Note = vac.Note;

                    // The list keeps the sorted date order, not X order. Offset X values that fall
                    // out of step with the dates would make the line turn back on itself.
                    pointPairList.Add(pair);
                }
            }

            return pointPairList;
        }

        /// <summary>
        /// Transfers the data of datapoints into the PrireRelLineItem Class
        /// where the charting component will store it and plot it.
        /// PrireRelLineItem uses the ZedGraph Framework (http://zedgraph.org/wiki/index.php?title=Main_Page).
        /// </summary>
        /// <param name="points">PrireRelPointPairList, a list of points</param>
        /// <returns>PrireRelLineItem, the line of measurements</returns>
        public PrireRelLineItem getDataLine(PrireRelPointPairList points)
        {
            // This overload always draws the ordinary measurement line, never the premature style.
            return getDataLine(points, false);
        }

        public PrireRelLineItem getDataLine(PrireRelPointPairList points, bool isPremature)
        {
            // The legend labels are shown to the user as they stand. The premature, corrected-age
            // series is told apart from the measured series only by its label and its dotted line.
            var patientLine = new PrireRelLineItem((isPremature ? "korr. alder" : "målinger"), points, Color.DarkBlue, SymbolType.Diamond);
            patientLine.Line.Style = isPremature ? System.Drawing.Drawing2D.DashStyle.Dot : System.Drawing.Drawing2D.DashStyle.Solid;
            // Smoothing is switched off so the line passes straight through each measurement. A
            // smoothed curve could imply values between visits that were never measured.
            patientLine.Line.IsSmooth = false;
            patientLine.Line.Width = 2;

            return patientLine;
        }

        private class JournalSchemaGrowthChartDataObjectSorter : IComparer
        {
            public int Compare(object x, object y)
            {
                // Every item must be a JournalSchemaGrowthChartDataObject, or the cast throws
                // InvalidCastException.
                JournalSchemaGrowthChartDataObject dataX = (JournalSchemaGrowthChartDataObject)x;
                JournalSchemaGrowthChartDataObject dataY = (JournalSchemaGrowthChartDataObject)y;
                // Only the date is compared, so the time of day also counts if MeassurementDate
                // carries one.
                return dataX.MeassurementDate.CompareTo(dataY.MeassurementDate);
            }
        }
    }

    public abstract class AbstractHeightOverAgeChartGenerator : AbstractAgeBasedChartGenerator
    {
        public AbstractHeightOverAgeChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider, 
            int prematureOffset)
            : base(childObj, referenceLinesProvider, prematureOffset)
        {
            // intentionally left blank
        }

        public override bool include(JournalSchemaGrowthChartDataObject data)
        {
            // A height of 0 is treated as not measured. The measurement is rejected here before
            // the base rule is checked, so it never reaches the zero carry-over in setData.
            if (data.HeightInCm == 0) { return false; }
            return base.include(data);
        }

        public override double getYValue(JournalSchemaGrowthChartDataObject data)
        {
            // The Y value is plotted in centimetres, so the Y axis range and steps must be set in
            // the same unit.
            return data.HeightInCm;
        }
    }

    public abstract class AbstractWeightOverAgeChartGenerator : AbstractAgeBasedChartGenerator
    {
        public AbstractWeightOverAgeChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider,
            int prematureOffset)
            : base(childObj, referenceLinesProvider, prematureOffset)
        {
            // intentionally left blank
        }

        public override bool include(JournalSchemaGrowthChartDataObject data)
        {
            // A weight of 0 is treated as not measured. The measurement is rejected here before
            // the base rule is checked, so it never reaches the zero carry-over in setData.
            if (data.WeightInKg == 0) {  return false; }
            return base.include(data);
        }

        public override double getYValue(JournalSchemaGrowthChartDataObject data)
        {
            // The Y value is plotted in kilograms, so the Y axis range and steps must be set in
            // the same unit.
            return data.WeightInKg;
        }
    }

    /// <summary>
    /// Base for charts of weight (y, kilograms) over height (x, centimetres); the age plays no part,
    /// so there is no premature offset.
    /// </summary>
    public abstract class AbstractWeightOverHeightChartGenerator : AbstractGrowthChartGenerator
    {
        public AbstractWeightOverHeightChartGenerator(ChildObject childObj, IReferenceLinesProvider referenceLinesProvider)
            : base(childObj, referenceLinesProvider, 0)
        {
        }

        public override bool include(JournalSchemaGrowthChartDataObject data)
        {
            // A point needs both measurements; 0 means not measured.
            return data.HeightInCm != 0 && data.WeightInKg != 0;
        }

        public override double getXValue(JournalSchemaGrowthChartDataObject data, bool doOffset)
        {
            return data.HeightInCm;
        }

        public override double getYValue(JournalSchemaGrowthChartDataObject data)
        {
            return data.WeightInKg;
        }
    }
}
