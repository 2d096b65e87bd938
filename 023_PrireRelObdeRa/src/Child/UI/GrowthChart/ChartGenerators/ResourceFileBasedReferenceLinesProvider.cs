/*
 * Builds the reference curves of a growth chart from a comma-separated file embedded in the
 * assembly. The generator names the file. Header lines before the curve line write titles, axis
 * limits and step sizes straight into that generator, and a color line supplies the curve colors.
 * The curve line names the curves, and each later row adds one x value with a y value for each
 * curve. Reading happens only while the config flag is false or a forced read is requested;
 * otherwise an empty array is returned. A missing resource, or a file with no curve line, raises
 * ApplicationException.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using log4net;
using PrireRel.Controls.Graph;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;
using ZedGraph;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators {
    public class ResourceFileBasedReferenceLinesProvider : IReferenceLinesProvider {
        /// <summary>
        /// One logger for the class, named after its declaring type.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Gates the read: while it is false, every getReferenceLines call parses the file again.
        /// </summary>
        protected bool _boolIsConfigRead;

        public ResourceFileBasedReferenceLinesProvider() {
            _boolIsConfigRead = false;
        }

        public PrireRelLineItem[] getReferenceLines(AbstractGrowthChartGenerator abstractGrowthChartGenerator) {
            // Not a forced read, so whether anything is read depends on _boolIsConfigRead.
            return readRefLinesFromConfigFile(abstractGrowthChartGenerator, false);
        }

        /// <summary>
        /// The generator is both input and output. Its file name and name are read, and as a side
        /// effect its title, axis and step fields are overwritten from the header.
        /// </summary>
        protected PrireRelLineItem[] readRefLinesFromConfigFile(AbstractGrowthChartGenerator abstractGrowthChartGenerator,
                                                              bool forcedRead) {
            log.DebugFormat("Reading lines for graph {0}", abstractGrowthChartGenerator.getName());

            // Text is decoded with Encoding.Default rather than a fixed encoding, so how non-ASCII
            // characters in titles come out depends on the runtime's default.
            Encoding targetEncoding = Encoding.Default;

            string strRecord;
            // Declared outside the loop because, after the header loop breaks, it still holds the
            // split curve line, whose entries become the curve names.
            String[] strItem = null;
            var lineitems = new ArrayList();
            double x, y;
            var charArray = new[] {','};


            // Filled from the color line; entry i colors curve column i.
            var colors = new List<Color>();
            Color defaultColor = Color.DarkGreen;
            // Invariant culture is used both to lower-case keywords and to parse numbers, so the
            // decimal separator is always '.' whatever the user's locale.
            CultureInfo ci = CultureInfo.InvariantCulture;

            // A null or empty file name logs an error and returns an empty array instead of
            // throwing.
            if (string.IsNullOrEmpty(abstractGrowthChartGenerator.getReferenceLineResourceFileName())) {
                log.Error("No filename supported for graph name" + abstractGrowthChartGenerator.getName() +
                          ". Returning empty line array.");
                return new List<PrireRelLineItem>().ToArray();
            }

            log.Debug("Reading file from : " + abstractGrowthChartGenerator.getReferenceLineResourceFileName());

            // Both operands are plain bools, so the non-short-circuit | gives the same result as
            // ||: the file is read when the flag is false or forcedRead is true.
            if (!_boolIsConfigRead | forcedRead) {
                // Set when the curve line is found; it ends the header loop and decides between
                // building curves and throwing.
                bool firstStatement = false;

                log.Debug("using enconding = " + targetEncoding);

                Stream stream = GetResourceStream(abstractGrowthChartGenerator.getReferenceLineResourceFileName());
                // GetManifestResourceStream returns null when no resource has the built name, and
                // that surfaces here as an ApplicationException naming the file and the graph.
                if (stream == null) {
                    throw new ApplicationException(String.Format("Config file {0} for graph {1} is missing.",
                                                                 abstractGrowthChartGenerator.
                                                                     getReferenceLineResourceFileName(),
                                                                 abstractGrowthChartGenerator.getName()));
                }
                // Disposing the reader also closes the resource stream.
                using (var objStreamReader = new StreamReader(stream, targetEncoding)) {
                    log.Debug("content:");
                    while ((strRecord = objStreamReader.ReadLine()) != null) {
                        log.Debug(strRecord);
                        strRecord = strRecord.Trim();
                        if (strRecord != "")
                            if (strRecord[0] != '!') {
                                // Header fields are not trimmed here, so a keyword followed by
                                // spaces before its comma matches no case and is ignored.
                                strItem = strRecord.Split(charArray); // Comma-delimited records
                                if (strItem.Length != 0) {
                                    switch (strItem[0].ToLower(ci)) {
                                        // Accepted and ignored, just like any unknown keyword
                                        // reaching the default case.
                                        case "xformat":
                                            break;

                                        case "yformat":
                                            break;

                                        case "curve":
                                            // Marks the end of the header: the loop breaks right
                                            // after this line, leaving strItem holding the curve
                                            // names.
                                            firstStatement = true;
                                            break;

                                        case "title":
                                            if (strItem.Length > 1) {
                                                // Only the second field is used, so a title
                                                // containing a comma is cut off at that comma.
                                                abstractGrowthChartGenerator._strTitle = strItem[1].Trim();
                                                log.Debug("Reading chart title: " +
                                                          abstractGrowthChartGenerator._strTitle);
                                            }
                                            break;

                                        case "xtitle":
                                            if (strItem.Length > 1) {
                                                abstractGrowthChartGenerator._strXTitle = strItem[1].Trim();
                                                log.Debug("Reading X Axis title: " +
                                                          abstractGrowthChartGenerator._strXTitle);
                                            }
                                            break;

                                        case "ytitle":
                                            if (strItem.Length > 1) {
                                                abstractGrowthChartGenerator._strYTitle = strItem[1].Trim();
                                                log.Debug("Reading Y Axis title: " +
                                                          abstractGrowthChartGenerator._strYTitle);
                                            }
                                            break;

                                        case "xmin":
                                            if (strItem.Length > 1) {
                                                // AllowDecimalPoint alone rejects signs and
                                                // exponents. '12.5' parses, but '-1' or '1e3' throws
                                                // FormatException, which aborts the whole read.
                                                abstractGrowthChartGenerator._dblXMin =
                                                    Double.Parse(strItem[1].Trim(), NumberStyles.AllowDecimalPoint, ci);
                                                log.Debug("Reading X Axis Minimum: " +
                                                          abstractGrowthChartGenerator._dblXMin);
                                            }
                                            break;

                                        case "xmax":
                                            if (strItem.Length > 1) {
                                                abstractGrowthChartGenerator._dblXMax =
                                                    Double.Parse(strItem[1].Trim(), NumberStyles.AllowDecimalPoint, ci);
                                                log.Debug("Reading X Axis Maximum: " +
                                                          abstractGrowthChartGenerator._dblXMax);
                                            }
                                            break;

                                        case "ymin":
                                            if (strItem.Length > 1) {
                                                abstractGrowthChartGenerator._dblYMin =
                                                    Double.Parse(strItem[1].Trim(), NumberStyles.AllowDecimalPoint, ci);
                                                log.Debug("Reading Y Axis Minimum: " +
                                                          abstractGrowthChartGenerator._dblYMin);
                                            }
                                            break;

                                        case "ymax":
                                            if (strItem.Length > 1) {
                                                abstractGrowthChartGenerator._dblYMax =
                                                    Double.Parse(strItem[1].Trim(), NumberStyles.AllowDecimalPoint, ci);
                                                log.Debug("Reading Y Axis Maximum: " +
                                                          abstractGrowthChartGenerator._dblYMax);
                                            }
                                            break;

                                        case "xmajorstep":
                                            if (strItem.Length > 1) {
                                                abstractGrowthChartGenerator.XmajorStep =
                                                    Double.Parse(strItem[1].Trim(), NumberStyles.AllowDecimalPoint, ci);
                                                log.Debug("Reading X Axis MajorStep: " +
                                                          abstractGrowthChartGenerator.XmajorStep);
                                            }
                                            break;

                                        case "xminorstep":
                                            if (strItem.Length > 1) {
                                                abstractGrowthChartGenerator.XminorStep =
                                                    Double.Parse(strItem[1].Trim(), NumberStyles.AllowDecimalPoint, ci);
                                                log.Debug("Reading X Axis MinorStep: " +
                                                          abstractGrowthChartGenerator.XminorStep);
                                            }
                                            break;

                                        case "ymajorstep":
                                            if (strItem.Length > 1) {
                                                abstractGrowthChartGenerator.YmajorStep =
                                                    Double.Parse(strItem[1].Trim(), NumberStyles.AllowDecimalPoint, ci);
                                                log.Debug("Reading Y Axis MajorStep: " +
                                                          abstractGrowthChartGenerator.YmajorStep);
                                            }
                                            break;

                                        case "yminorstep":
                                            if (strItem.Length > 1) {
                                                abstractGrowthChartGenerator.YminorStep =
                                                    Double.Parse(strItem[1].Trim(), NumberStyles.AllowDecimalPoint, ci);
                                                log.Debug("Reading Y Axis MinorStep: " +
                                                          abstractGrowthChartGenerator.YminorStep);
                                            }
                                            break;

                                        case "color":
                                            if (strItem.Length > 1) {
                                                log.Debug("Start reading line colors");
                                                // Every field is iterated, including the keyword
                                                // itself. 'color' is not a known color name, so
                                                // index 0 gets defaultColor and field i lands at
                                                // colors[i], matching curve column i.
                                                foreach (string currentItem in strItem) {
                                                    var currentColor = Color.FromName(currentItem.Trim());
                                                    // Unknown or misspelled names fall back to DarkGreen
                                                    // instead of failing.
                                                    if (currentColor.IsKnownColor) {
                                                        colors.Add(currentColor);
                                                        log.Debug("Identified line color: " + currentColor);
                                                    } else {
                                                        colors.Add(defaultColor);
                                                        log.Debug(
                                                            "Color could not be identified. Using default color: " +
                                                            defaultColor);
                                                    }
                                                }
                                                log.Debug("Finished reading line colors");
                                            }
                                            break;

                                        default:
                                            break;
                                    }
                                }
                            }
                        // Checked outside the non-empty branch, but firstStatement only changes on
                        // a curve line, so the loop stops immediately after that line.
                        if (firstStatement)
                            break;
                    }
                    if (firstStatement) {
                        int firstCount = 0;
                        // The curve count is the number of fields after the keyword:
                        // 'curve,P3,P50,P97' gives 3.
                        firstCount = strItem.Length - 1;
                        for (int iCount = 1; iCount <= firstCount; iCount++) {
                            // Curve i takes colors[i], so a color line must come before the curve
                            // line and list at least as many colors as there are curves; otherwise
                            // indexing colors throws.
                            var linetemp = new PrireRelLineItem(strItem[iCount].Trim(), colors[iCount], SymbolType.Default);
                            linetemp.Line.IsSmooth = true; // Use cubic spline interpolation
                            lineitems.Add(linetemp);
                        }

                        // Next we have to fill the lines with data
                        while ((strRecord = objStreamReader.ReadLine()) != null) {
                            log.Debug(strRecord);
                            strRecord = strRecord.Trim(); // Remove spaces at start and end of line.
                            if (strRecord != "")
                                if (strRecord[0] != '!') // Using ! quotes the strings, since it can not be part of valid reference lines.
                                {
                                    // Data fields are trimmed one by one, unlike the header split,
                                    // so blank cells become empty strings.
                                    strItem = strRecord.Split(charArray).Select(p => p.Trim()).ToArray();
                                    // Comma-delimited records
                                    if ((strItem.Length != 0) && (!string.IsNullOrEmpty(strItem[0]))) {
                                        // Same parse rule as the header numbers, so negative or
                                        // exponent values throw.
                                        x = Double.Parse(strItem[0], NumberStyles.AllowDecimalPoint, ci);
                                        for (int iCount = 1; iCount <= firstCount; iCount++) {
                                            // An empty cell leaves a gap for that curve only. With
                                            // three curves, '0.5,3.1,,4.0' adds (0.5, 3.1) to
                                            // curve 1 and (0.5, 4.0) to curve 3. Each row still
                                            // needs a field for every curve column, because
                                            // indexing runs up to firstCount.
                                            if (!string.IsNullOrEmpty(strItem[iCount])) {
                                                y = Double.Parse(strItem[iCount], NumberStyles.AllowDecimalPoint, ci);
                                                ((CurveItem) lineitems[iCount - 1]).AddPoint(x, y);
                                            }
                                        }
                                    }
                                }
                        }
                    } else {
                        // Reached when the file ends without a curve line, so no curves can be
                        // built.
                        throw new ApplicationException("Unable to find configuration file '" +
                                                       abstractGrowthChartGenerator.getReferenceLineResourceFileName() +
                                                       "'");
                    }
                }
            }
            log.Debug("Reading config file completed.");
            // Copies the ArrayList into a typed array; every element added is a PrireRelLineItem,
            // so the cast holds.
            return (PrireRelLineItem[]) lineitems.ToArray(typeof (PrireRelLineItem));
        }

        /// <summary>
        /// Builds the manifest resource name from the executing assembly's name. The file
        /// 'BOYS-HeadOverAge-00-02.csv' becomes '&lt;assembly
        /// name&gt;.Resources.GrowthChart.BOYS-HeadOverAge-00-02.csv'.
        /// </summary>
        protected Stream GetResourceStream(string fileName) {
            const string folder = "GrowthChart";
            // GetExecutingAssembly returns the assembly that contains this class, so the CSV files
            // must be embedded in that assembly.
            Assembly assembly = Assembly.GetExecutingAssembly();
            string resource = assembly.GetName().Name + ".Resources." + folder + "." + fileName;
            return assembly.GetManifestResourceStream(resource);
        }
    }
}
