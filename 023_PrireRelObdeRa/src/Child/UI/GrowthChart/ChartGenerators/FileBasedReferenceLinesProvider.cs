/*
 * Loads growth-chart reference curves from a comma-separated text file in a configured folder and
 * writes the chart settings found in that file into the generator that asked for them.
 * getReferenceLines delegates to readRefLinesFromConfigFile, which gets the file name from the
 * generator. It reads header lines (title, axis titles, limits, steps, colors) up to a Curve line,
 * then treats each later line as an x value followed by one y value per curve. The generator is
 * both input and output: any title, axis or step field named in the file is overwritten during the
 * read. The returned array holds one smoothed PrireRelLineItem per Curve column.
 */
using PrireRel.Controls.Graph;
using log4net;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Reflection;
using PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators.Abstracts;
using System.Text;

namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators
{
    public class FileBasedReferenceLinesProvider : IReferenceLinesProvider
    {
        private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);


        /// <summary>
        /// Folder searched for reference files; the generator supplies only the file name, which is
        /// joined to this folder with a backslash.
        /// </summary>
        protected string configfolder;
        /// <summary>
        /// Read guard: readRefLinesFromConfigFile parses the file when this is false or when
        /// forcedRead is true, and the constructor starts it at false.
        /// </summary>
        protected Boolean _boolIsConfigRead;

        /// <summary>
        /// Fails fast with ApplicationException when the folder is missing at construction; the
        /// reader checks the folder again on each call because it can disappear later.
        /// </summary>
        public FileBasedReferenceLinesProvider(string configfolder)
        {
            this.configfolder = configfolder;
            DirectoryInfo fconfigfolder = new DirectoryInfo(configfolder);
            if (!fconfigfolder.Exists)
            {
                throw new ApplicationException("Folder not found : " + fconfigfolder.FullName);
            }

            this._boolIsConfigRead = false;
        }

        /// <summary>
        /// Calls the reader without forcing, so whether the file is parsed depends on
        /// _boolIsConfigRead; when parsing is skipped the result is an empty array.
        /// </summary>
        public PrireRelLineItem[] getReferenceLines(AbstractGrowthChartGenerator abstractGrowthChartGenerator)
        {

            return readRefLinesFromConfigFile(abstractGrowthChartGenerator, false);
        }

        /// <summary>
        /// Reads the <code>Reference Lines</code> from the Configuration file
        /// </summary>
        /// <returns>Returns an array of <code>Reference Lines</code> if any found</returns>
        protected PrireRelLineItem[] readRefLinesFromConfigFile(AbstractGrowthChartGenerator abstractGrowthChartGenerator, bool forcedRead)
        {
            log.DebugFormat("Reading lines for graph {0}", abstractGrowthChartGenerator.getName());
            String s;
            String[] arr = null;
            // Curves in column order: index i-1 holds the curve for CSV column i, which the data
            // loop depends on when adding points.
            ArrayList refLines = new ArrayList();
            double xValue;
            double yValue;
            char[] del = new char[] { ',' };
            // Filled from the Color line token by token, including the leading keyword, so
            // colors[i] lines up with curve column i.
            List<Color> colors = new List<Color>();

            // The default color (if any exception)
            Color customColor = Color.DarkGreen;

            // Get culture infor to use for Parsing and Formatting Floats
            CultureInfo us = CultureInfo.InvariantCulture;

            // Get the config folder path
            DirectoryInfo fconfigfolder = new DirectoryInfo(configfolder);

            // A generator with no file name is not treated as an error: the call logs and returns
            // an empty array, so the chart gets no reference lines.
            if (string.IsNullOrEmpty(abstractGrowthChartGenerator.getReferenceLineResourceFileName()))
            {
                log.Error("No filename supported for graph name" + abstractGrowthChartGenerator.getName() + ". Returning empty line array.");
                return new List<PrireRelLineItem>().ToArray();
            }

            if (!fconfigfolder.Exists)
            {
                throw new ApplicationException("Config folder is missing : " + fconfigfolder.FullName);
            }

            // Check if the config file exists
            String xmlFilename = fconfigfolder.FullName + "\\" + abstractGrowthChartGenerator.getReferenceLineResourceFileName();
            log.Debug("Reading file from : " + xmlFilename);

            // Read configuration only once [or update the forceRead flag to enforce reading]
            if ((!this._boolIsConfigRead) | forcedRead)
            {


                // A missing file throws ApplicationException naming both file and graph, unlike a
                // missing file name, which returns an empty array.
                if (!File.Exists(xmlFilename))
                {
                    throw new ApplicationException(string.Format("Config file {0} for graph {1} is missing.", xmlFilename, abstractGrowthChartGenerator.getName()));
                }

                /* ---------- Create the reference line objects ------ */
                Boolean curveFound = false;

                StreamReader SR = null;
                Encoding encoding = Encoding.Default;
                log.Debug("using enconding = " + encoding.ToString());

                try
                {
                    // The reader is opened inside try so the finally block closes it even when a
                    // FormatException from double.Parse ends the read halfway through the file.
                    SR = new StreamReader(xmlFilename, encoding);
                    log.Debug("content:");
                    while ((s = SR.ReadLine()) != null)
                    {
                        log.Debug(s);
                        s = s.Trim();
                        // Blank lines and lines starting with ! are comments and may appear
                        // anywhere, both among the headers and between data rows.
                        if (s == "" || s[0] == '!')
                        {
                            // invalid line, must be either empty, or first character must be the start of commited line (!)
                            continue;
                        }

                        // Section Header: X-Format, Y-Format, Title, Curve, Line, Symbol
                        // Section values: CSV Separated Column List. Header of CSV should be 'Curve'.
                        arr = s.Split(del);
                        if (arr.Length == 0)
                            continue;

                        // Keys match case-insensitively, but arr[0] is not trimmed, so a key
                        // written with a space before its comma falls to default and is ignored,
                        // like any unknown key.
                        switch (arr[0].ToLower(System.Globalization.CultureInfo.InvariantCulture))
                        {
                            //Reading the number of decimal places for X
                            case "xformat": continue;

                            //Reading the number of decimal places for Y
                            case "yformat": continue;

                            // Start of data sequence
                            case "curve":
                                // The Curve line ends the header part; its tokens stay in arr and
                                // become the curve names used after the loop.
                                curveFound = true;
                                break;

                            //Reading Title
                            case "title":
                                // A key with nothing after the comma leaves the generator's field
                                // unchanged.
                                if (arr.Length > 1)
                                {
                                    abstractGrowthChartGenerator._strTitle = arr[1].Trim();
                                    log.Debug("Reading chart title: " + abstractGrowthChartGenerator._strTitle);
                                }
                                break;

                            //Reading X value Title
                            case "xtitle":
                                if (arr.Length > 1)
                                {

                                    abstractGrowthChartGenerator._strXTitle = arr[1].Trim();

                                    log.Debug("Reading X Axis title: " + abstractGrowthChartGenerator._strXTitle);
                                }
                                break;

                            //Reading Y value Title
                            case "ytitle":
                                if (arr.Length > 1)
                                {

                                    abstractGrowthChartGenerator._strYTitle = arr[1].Trim();

                                    log.Debug("Reading Y Axis title: " + abstractGrowthChartGenerator._strYTitle);
                                }
                                break;

                            //Reading X value Min
                            case "xmin":
                                if (arr.Length > 1)
                                {
                                    // AllowDecimalPoint with the invariant culture accepts digits
                                    // and a dot only: '0.5' parses, while '-1', '1,5' or '1e3'
                                    // throw FormatException and abort the whole read. The step
                                    // keys below follow the same rule.
                                    abstractGrowthChartGenerator._dblXMin = double.Parse(arr[1].Trim(), System.Globalization.NumberStyles.AllowDecimalPoint, us);

                                    log.Debug("Reading X Axis Minimum: " + abstractGrowthChartGenerator._dblXMin.ToString());
                                }
                                break;

                            //Reading X value Max
                            case "xmax":
                                if (arr.Length > 1)
                                {
                                    abstractGrowthChartGenerator._dblXMax = double.Parse(arr[1].Trim(), System.Globalization.NumberStyles.AllowDecimalPoint, us);

                                    log.Debug("Reading X Axis Maximum: " + abstractGrowthChartGenerator._dblXMax.ToString());
                                }
                                break;

                            //Reading Y value Min
                            case "ymin":
                                if (arr.Length > 1)
                                {
                                    abstractGrowthChartGenerator._dblYMin = double.Parse(arr[1].Trim(), System.Globalization.NumberStyles.AllowDecimalPoint, us);

                                    log.Debug("Reading Y Axis Minimum: " + abstractGrowthChartGenerator._dblYMin.ToString());
                                }
                                break;

                            //Reading Y value Max
                            case "ymax":
                                if (arr.Length > 1)
                                {
                                    abstractGrowthChartGenerator._dblYMax = double.Parse(arr[1].Trim(), System.Globalization.NumberStyles.AllowDecimalPoint, us);

                                    log.Debug("Reading Y Axis Maximum: " + abstractGrowthChartGenerator._dblYMax.ToString());
                                }
                                break;

                            //Reading X value Major Step
                            case "xmajorstep":
                                if (arr.Length > 1)
                                {
                                    abstractGrowthChartGenerator.XmajorStep = double.Parse(arr[1].Trim(), System.Globalization.NumberStyles.AllowDecimalPoint, us);

                                    log.Debug("Reading X Axis MajorStep: " + abstractGrowthChartGenerator.XmajorStep.ToString());
                                }
                                break;

                            //Reading X value Minor Step
                            case "xminorstep":
                                if (arr.Length > 1)
                                {
                                    abstractGrowthChartGenerator.XminorStep = double.Parse(arr[1].Trim(), System.Globalization.NumberStyles.AllowDecimalPoint, us);

                                    log.Debug("Reading X Axis MinorStep: " + abstractGrowthChartGenerator.XminorStep.ToString());
                                }
                                break;

                            //Reading Y value Major Step
                            case "ymajorstep":
                                if (arr.Length > 1)
                                {
                                    abstractGrowthChartGenerator.YmajorStep = double.Parse(arr[1].Trim(), System.Globalization.NumberStyles.AllowDecimalPoint, us);

                                    log.Debug("Reading Y Axis MajorStep: " + abstractGrowthChartGenerator.YmajorStep.ToString());
                                }
                                break;

                            // Read Y value Minor Step
                            case "yminorstep":
                                if (arr.Length > 1)
                                {
                                    abstractGrowthChartGenerator.YminorStep = double.Parse(arr[1].Trim(), System.Globalization.NumberStyles.AllowDecimalPoint, us);

                                    log.Debug("Reading Y Axis MinorStep: " + abstractGrowthChartGenerator.YminorStep.ToString());
                                }
                                break;


                            case "color":
                                if (arr.Length > 1)
                                {
                                    // Each token is converted, the Color keyword included; that
                                    // keyword is not a known color name, so index 0 gets DarkGreen
                                    // and colors[i] stays aligned with curve column i. Example:
                                    // 'Color, Red, Blue' gives [DarkGreen, Red, Blue].
                                    log.Debug("Start reading line colors");
                                    // read the color
                                    foreach (String color_name in arr)
                                    {

                                        // Get the color from the color name
                                        Color clr = Color.FromName(color_name.Trim());

                                        // If the color is not recognized, it will not be known,
                                        if (clr.IsKnownColor)
                                        {
                                            colors.Add(clr);
                                            log.Debug("Identified line color: " + clr);
                                        }
                                        else
                                        {
                                            // Substituting rather than skipping keeps later colors
                                            // on their own columns: 'Color, Red, Nope, Blue' still
                                            // paints column 3 Blue.
                                            colors.Add(customColor);
                                            log.Debug("Color could not be identified. Using default color: " + customColor);
                                        }
                                    }
                                    log.Debug("Finished reading line colors");
                                }
                                break;

                            default:
                                break;
                        } // switch (header)
                        // Leaving the loop here keeps the reader on the line after Curve, so the
                        // data loop below continues from that point.
                        if (curveFound)
                            break;
                    }//while still lines to read from config file

                    // Lines after Curve are never read as headers, so settings and colors must
                    // come before it in the file.
                    if (curveFound)
                    {

                        int iSize = 0;
                        // One curve for each name after the Curve keyword: 'Curve, P3, P50, P97'
                        // gives iSize 3 and curves P3, P50 and P97.
                        iSize = arr.Length - 1;

                        // Columns past the end of the color list fall back to DarkGreen: with
                        // [DarkGreen, Red, Blue] and three curves, P3 is Red, P50 Blue and P97
                        // DarkGreen.
                        for (int i = 1; i <= iSize; i++)
                        {
                            // Add new curve
                            PrireRelLineItem line = new PrireRelLineItem(arr[i].Trim(), i < colors.Count ? colors[i] : customColor, ZedGraph.SymbolType.Default);
                            line.Line.IsSmooth = true;

                            refLines.Add(line);
                        }

                        // while there are more lines in the config file
                        while ((s = SR.ReadLine()) != null)
                        {
                            log.Debug(s);
                            s = s.Trim();
                            if (s == "" || s[0] == '!')
                            {
                                // invalid line, must be either empty, or first character must be the start of commited line ("!")
                                continue;
                            }
                            arr = s.Split(del);

                            // A row whose first cell is empty is skipped whole, since it has no x
                            // value to pair with.
                            if (arr.Length == 0 || arr[0].Trim() == "")
                                continue;

                            // read xvalue 
                            xValue = Double.Parse(arr[0], NumberStyles.AllowDecimalPoint, us);

                            // Cells past the last curve are ignored, short rows fill only the
                            // first curves, and empty cells leave a gap. Example: '25,,710' adds
                            // (25, 710) to P50 and nothing to P3 or P97.
                            for (int i = 1; i <= iSize && i < arr.Length; i++)
                            {
                                if (arr[i].Trim() != "")
                                {
                                    yValue = Double.Parse(arr[i].Trim(), NumberStyles.AllowDecimalPoint, us);

                                    ((PrireRelLineItem)refLines[i - 1]).AddPoint(xValue, yValue);
                                }
                            }
                        }
                        // while there are more lines in the config file
                    } // if curveFound

                    else
                    {
                        // no 'Curve' section was discovered in the config file

                        throw new ApplicationException("Unable to find configuration file '" + xmlFilename + "'");
                    }
                }
                finally
                {
                    if (SR != null)
                    {
                        SR.Close();
                    }
                    SR = null;
                }

            }

            log.Debug("Reading config file completed.");

           // The ArrayList is copied into a typed array; it is empty when parsing was skipped.
           return (PrireRelLineItem[])refLines.ToArray(typeof(PrireRelLineItem));
        }
    }
}
