/*
 * Base class for growth charts. It turns a list of GrowthChartDataObject measurements into a
 * plotted data line, and it loads the matching reference curves and axis settings from an embedded
 * CSV resource. Subclasses decide which measurements count (include) and how each one maps to a
 * point (getXValue, getYValue). setData applies these rules and refills the shared points list,
 * which getDataLine wraps in a line item. getReferenceLines picks the boy or girl resource from
 * the last digit of _cpr. Reading that resource also sets the title, axis titles and axis ranges,
 * so those getters hold resource values only after getReferenceLines has run.
 */
using System;
using System.Collections;
using System.Globalization;
using System.Text;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using System.Reflection;
using PrireRel.CybeTor.Controls.Graph;
using log4net;

namespace PrireRel.CybeTor.Journal.UI.GrowthChart.ChartGenerators
{
	/// <summary>
	/// 
	/// </summary>
	public abstract class AbstractGrowthChartGenerator
	{
		/// <summary>
		/// 
		/// </summary>
		protected string _cpr;

		/// <summary>
		/// 
		/// </summary>
		protected TMGraphPointPairList points;

		/// <summary>
		/// 
		/// </summary>
		protected string _name;
		
		/// <summary>
		/// 
		/// </summary>
		protected string _strTitle;
		
		/// <summary>
		/// 
		/// </summary>
		protected string _strXTitle;
		
		/// <summary>
		/// 
		/// </summary>
		protected string _strYTitle;
		
		/// <summary>
		/// 
		/// </summary>
		protected string _strXFormat;
		
		/// <summary>
		/// 
		/// </summary>
		protected string _strYFormat;
		
		/// <summary>
		/// 
		/// </summary>
		protected Color _objLineColor;
		
		/// <summary>
		/// 
		/// </summary>
		protected double _dblXMin;
		
		/// <summary>
		/// 
		/// </summary>
		protected double _dblXMax;
		
		/// <summary>
		/// 
		/// </summary>
		protected double _dblYMin;
		
		/// <summary>
		/// 
		/// </summary>
		protected double _dblYMax;
		
		/// <summary>
		/// 
		/// </summary>
		private TMGraphLineItem[] _arrRefLines;
		
		/// <summary>
		/// 
		/// </summary>
		protected bool _boolIsConfigRead;
		
		/// <summary>
		/// 
		/// </summary>
		private ArrayList _growthChartData;
		/// <summary>
		/// These are the resource file names getReferenceLines uses: the boy file when isBoy is
		/// true and the girl file otherwise. The constructor sets them through the properties at
		/// the end of the class.
		/// </summary>
		private string _boyDataFile;
		private string _girlDataFile;

		private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		/// <summary>
		/// 
		/// </summary>
		/// <param name="data"></param>
		/// <returns></returns>
		public abstract bool include(GrowthChartDataObject data);

		/// <summary>
		/// 
		/// </summary>
		/// <param name="data"></param>
		/// <returns></returns>
		public abstract double getXValue(GrowthChartDataObject data);

		/// <summary>
		/// 
		/// </summary>
		/// <param name="data"></param>
		/// <returns></returns>
		public abstract double getYValue(GrowthChartDataObject data);
		
		/// <summary>
		/// 
		/// </summary>
		public AbstractGrowthChartGenerator(string cpr, string boyFile, string girlFile)
		{
			// _name stays "noname" unless a subclass constructor sets it. GrowthChartUIP prints it
			// as the chart title when the resource gives no title.
			_name = "noname";
			_cpr = cpr;
			this.BoyDataFile = boyFile;
			this.GirlDataFile = girlFile;

			// This one point list lasts for the life of the generator. setData clears and refills
			// it rather than replacing it, and getDataLine passes this same list to each line item
			// it builds.
			points = new TMGraphPointPairList();
			// While this is false, or when a read is forced, readRefLinesFromStream parses the
			// resource. Otherwise it returns the stored _arrRefLines, which stays null until a
			// read has happened.
			_boolIsConfigRead = false;
			_objLineColor = Color.Red;
			_arrRefLines = null;
		}

		/// <summary>
		/// 
		/// </summary>
		/// <returns></returns>
		public bool isBoy()
		{
			// The last character of _cpr is read as a digit: odd means true and even means false,
			// so a final 7 gives true and a final 4 gives false. A non-digit last character makes
			// int.Parse throw FormatException, and an empty _cpr throws IndexOutOfRangeException.
			int i = int.Parse(_cpr[_cpr.Length - 1].ToString());
			return i % 2 != 0;
		}
		
		/// <summary>
		/// 
		/// </summary>
		public string name
		{
			get
			{
				return _name; 
			}
		}
		
		/// <summary>
		/// 
		/// </summary>
		/// <returns></returns>
		public virtual string getTitle()
		{
			return _strTitle;	
		}
		
		/// <summary>
		/// 
		/// </summary>
		/// <returns></returns>
		public virtual string getXAxisTitle()
		{
			return _strXTitle;	
		}

		/// <summary>
		/// 
		/// </summary>
		/// <returns></returns>
		public virtual string getYAxisTitle()
		{
			return _strYTitle;	
		}

		/// <summary>
		/// 
		/// </summary>
		/// <returns></returns>
		public virtual double getXAxisMin()
		{
			return _dblXMin;	
		}
		
		/// <summary>
		/// 
		/// </summary>
		/// <returns></returns>
		public virtual double getXAxisMax()
		{
			return _dblXMax;	
		}

		/// <summary>
		/// 
		/// </summary>
		/// <returns></returns>
		public virtual double getYAxisMin()
		{
			return _dblYMin;	
		}
		
		/// <summary>
		/// 
		/// </summary>
		/// <returns></returns>
		public virtual double getYAxisMax()
		{
			return _dblYMax;	
		}

		/// <summary>
		/// 
		/// </summary>
		/// <returns></returns>
		public virtual string getXFormat()
		{
			return _strXFormat;	
		}
		
		/// <summary>
		/// 
		/// </summary>
		/// <returns></returns>
		public virtual string getYFormat()
		{
			return _strYFormat;	
		}

		/// <summary>
		/// 
		/// </summary>
		/// <param name="al"></param>
		public void setData(ArrayList al)
		{
			// Each item that passes include is added to a fresh list, so data from an earlier call
			// is dropped. The list is stored in GrowthChartData before any point is built because
			// SpeedOfGrowthChartGenerator's getXValue and getYValue look up the previous
			// measurement in it by index.
			GrowthChartData = new ArrayList();
			foreach (GrowthChartDataObject data in al)
			{
				if (include(data))
				{
					GrowthChartData.Add(data);
				}
			}
			// Sorting goes through GrowthChartDataObject.CompareTo, so the line runs in
			// measurement-date order. ArrayList.Sort is not stable, so two measurements with the
			// same date may come out in either order.
			GrowthChartData.Sort();

			// Points are rebuilt from scratch on every call, and each point carries the axis
			// formats and the measurement's note.
			points.Clear();
			double value = 0;
			foreach (GrowthChartDataObject data in GrowthChartData)
			{
				double xValue = getXValue(data);
				value = getYValue(data);
				TMGraphPointPair tgpp = new TMGraphPointPair(xValue, value);
				tgpp.YFormat = getYFormat();
				tgpp.XFormat = getXFormat();
				tgpp.Note = data.Note;
				points.Add(tgpp);				
			}
		}

		/// <summary>
		/// 
		/// </summary>
		public ArrayList GrowthChartData
		{
			get
			{
				return _growthChartData;
			}
			set
			{
				_growthChartData = value;
			}
		}
		
		/// <summary>
		/// 
		/// </summary>
		/// <returns></returns>
		public TMGraphLineItem getDataLine()
		{
			// Each call builds a new line item named "normal" over the shared points list. It is
			// drawn in blue with diamond markers and straight segments between the points.
			TMGraphLineItem tmgline = new TMGraphLineItem("normal", points, Color.Blue, ZedGraph.SymbolType.Diamond);
			tmgline.Line.IsSmooth = false;
			return tmgline;
		}
		
		/// <summary>
		/// 
		/// </summary>
		/// <returns></returns>
		public virtual TMGraphLineItem[] getReferenceLines()
		{
			// The choice rests on isBoy, so a _cpr whose last character is not a digit fails here
			// before any resource is read.
			if (this.isBoy()) {
                return readRefLinesFromResource(BoyDataFile);
            }

            return readRefLinesFromResource(GirlDataFile);
		}

		/// <summary>
		/// 
		/// </summary>
		/// <param name="resourceFileName"></param>
		/// <returns></returns>
		protected TMGraphLineItem[] readRefLinesFromResource(String resourceFileName)
		{
			return readRefLinesFromResource(resourceFileName, false);
		}
		
		/// <summary>
		/// 
		/// </summary>
		/// <param name="resourceFileName"></param>
		/// <param name="forcedRead"></param>
		/// <returns></returns>
		protected TMGraphLineItem[] readRefLinesFromResource(String resourceFileName, bool forcedRead)
		{
			// The resource name is the executing assembly's name, then
			// ".Journal.UI.GrowthChart.RefData.", then the file name. A file such as
			// "BOYS-HeightOverAge.csv" must therefore be embedded under that namespace path.
			String assemblyName = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name;
			String resourcePath = assemblyName + 
				string.Format(".Journal.UI.GrowthChart.RefData.{0}", resourceFileName);
			
			Stream manifestResourceStream;
			StreamReader streamReader;
			
			manifestResourceStream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(resourcePath);
			// The resource is decoded as Windows code page 1252, so its titles and curve names
			// must be stored in that encoding. If no resource has the name, the stream is null and
			// the StreamReader constructor throws ArgumentNullException.
			streamReader = new StreamReader(manifestResourceStream, System.Text.Encoding.GetEncoding(1252 /*ISO windows*/)); //this is important!
		
			try
			{
				return readRefLinesFromStream(streamReader, forcedRead);
			}
			finally
			{
				// Closing the reader in finally releases the resource stream whether parsing
				// returns or throws.
				streamReader.Close();
			}
		}
		
		/// <summary>
		/// 
		/// </summary>
		/// <param name="streamReader"></param>
		/// <param name="forcedRead"></param>
		/// <returns></returns>
		private TMGraphLineItem[] readRefLinesFromStream(StreamReader streamReader, bool forcedRead)
		{
			string line;
			string[] cords = null;
			ArrayList arlLines = new ArrayList();
			char[] achrComma = { ',' };
			Color objColor = Color.Red;
			CultureInfo ciCulture = System.Globalization.CultureInfo.InvariantCulture;
		  
			try
			{
				// The resource is parsed only when no configuration has been read yet or the
				// caller forces a read. Otherwise the lines stored by an earlier read are returned
				// unchanged.
				if (!_boolIsConfigRead | forcedRead)
				{	
					//The config file is found - read it
					if (streamReader != null)
					{
						bool curveFound = false;
						
						while ((line = streamReader.ReadLine()) != null)
						{
							line = line.Trim();
							
							// Blank lines and lines starting with '!' are skipped. Every other
							// line is split on commas, and the first field is the keyword.
							if (!(line.Length == 0) && line[0] != '!')
							{
								cords = line.Split(achrComma);
								if (cords.Length != 0) 
								{
									// Keywords are matched after invariant lower-casing, so "XMin"
									// and "xmin" are the same. Unknown keywords are ignored, and a
									// keyword with no value after the comma leaves its field
									// unchanged.
									switch (cords[0].ToLower(ciCulture))
									{
										case ("title"): 
											if (cords.Length > 1)
												_strTitle = cords[1].Trim();
											break;
										
										case ("xtitle"):
											if (cords.Length > 1)
												_strXTitle = cords[1].Trim();
											break;
								
										case ("ytitle"):
											if (cords.Length > 1)
												_strYTitle = cords[1].Trim();
											break;

										// Axis limits are parsed with the invariant culture and
										// AllowDecimalPoint only. "12.5" works, but a minus sign,
										// a thousands separator or an exponent makes double.Parse
										// throw FormatException.
										case ("xmin"):
											if (cords.Length > 1)
												_dblXMin = double.Parse(cords[1].Trim(), NumberStyles.AllowDecimalPoint, ciCulture);
											break;
										
										case ("xmax"):
											if (cords.Length > 1)
												_dblXMax = double.Parse(cords[1].Trim(), NumberStyles.AllowDecimalPoint, ciCulture);
											break;
										case ("ymin"):
											if (cords.Length > 1)
												_dblYMin = double.Parse(cords[1].Trim(), NumberStyles.AllowDecimalPoint, ciCulture);
											break;
								
										case ("ymax"):
											if (cords.Length > 1)
												_dblYMax = double.Parse(cords[1].Trim(), NumberStyles.AllowDecimalPoint, ciCulture);
											break;
				
										// A color line must come before the curve line, because
										// every reference curve is created with this color.
										// Without one, the curves stay red.
										case ("color"):
											if (cords.Length > 1)
												objColor = Color.FromName(cords[1].Trim());
											break;				
										
										case ("xformat"):
											break;
										
										case ("yformat"):
											break;
									
										case ("curve"):
											curveFound = true;
											break;
									}
								}
							}
							// The curve line ends the header. The loop breaks with cords still
							// holding that line's fields, which name the reference curves.
							if (curveFound) break;
						}
						
						if (curveFound)
						{
							int noOfCurves = 0;
							// There is one curve for each field after the keyword:
							// "curve,P3,P50,P97" gives three smoothed lines named P3, P50 and P97.
							// A file with no curve line gives an empty array, not null.
							noOfCurves = cords.Length - 1;
							
							//line with curvenames, configure & create markers
							for (int i = 1; i <= noOfCurves; i++)
							{
								TMGraphLineItem line1 = new TMGraphLineItem(cords[i].Trim(), objColor, ZedGraph.SymbolType.Default);
								line1.Line.Color = objColor;
								line1.Line.IsSmooth = true;
								arlLines.Add(line1);
								
							}
							
							//now curve values
							while ((line = streamReader.ReadLine()) != null)
							{
								line = line.Trim();
								// Data lines follow the same blank and '!' rules. A keyword line
								// placed after the curve line is treated as data, and its first
								// field then fails to parse as a number.
								if(!(line == "") && line[0] != '!')
								{
									cords = line.Split(achrComma);
									
									if (cords.Length != 0)
									{
										//first string has value for point timing (age etc.)
										if (cords[0].Trim() != "")
										{
											// Rows whose first field is empty are skipped, so a
											// row needs an x value to add any point.
											this.ParseCurveLine(cords, ciCulture, noOfCurves, arlLines);
										}
									}
								}
							}
						}
					}
					else
					{
						throw new ApplicationException("Unable to find chartdata configuration file ");
					}
					
					//We put the array lines into the generator class which holds the
					//datalines in listitem. 
					_arrRefLines = (TMGraphLineItem[])arlLines.ToArray(typeof(TMGraphLineItem));
				}
				
				// This returns the array from this read, or the stored one when no read was done;
				// that stored array is null if nothing has been read yet.
				return _arrRefLines;
			}
			catch (Exception)
			{
				throw;
			}
		}

		/// <summary>
		/// 
		/// </summary>
		/// <param name="cords"></param>
		/// <param name="ciCulture"></param>
		/// <param name="curveCount"></param>
		/// <param name="arlLines"></param>
		protected virtual void ParseCurveLine(string[] cords, CultureInfo ciCulture, int curveCount, ArrayList arlLines)
		{
			double dblX, dblY;

			// Field 0 is the x value, and field i is the y value for curve i-1. For example,
			// "2.5,85,92,99" adds (2.5, 85), (2.5, 92) and (2.5, 99) to the three curves. An empty
			// y field adds no point to its curve, and fields beyond curveCount are ignored. A row
			// with fewer fields than curveCount throws IndexOutOfRangeException. Fields are parsed
			// untrimmed without leading or trailing white space allowed, so a value with a space
			// beside its comma throws FormatException.
			dblX = double.Parse(cords[0], NumberStyles.AllowDecimalPoint, ciCulture);			
			for (int i = 1; i <= curveCount; i++)
			{
				//allows also for several values in a csv file - ignores these
				if (cords[i].Trim() != "")
				{
					dblY = double.Parse(cords[i], NumberStyles.AllowDecimalPoint, ciCulture);
					((ZedGraph.IPointListEdit)((TMGraphLineItem)arlLines[i-1]).Points).Add(dblX, dblY);
				}
			}
		}

		/// <summary>
		/// Changing either file name only affects later getReferenceLines calls.
		/// </summary>
		public string BoyDataFile {
			get {
				return _boyDataFile;
			}
			set {
				_boyDataFile = value;
			}
		}

		public string GirlDataFile {
			get {
				return _girlDataFile;
			}
			set {
				_girlDataFile = value;
			}
		}
	}
}
