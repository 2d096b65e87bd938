/*
 * Holds one set of chart appearance settings as plain read/write properties: pane and chart
 * colours, axis line, grid and tick colours, grid visibility, text colour, the title and axis
 * captions, and bold, italic and underline flags. Each property only stores or returns its backing
 * field. Nothing here checks a value or applies it to a graph.
 */
using System.Drawing;

namespace PrireRel.Controls.Graph
{
	/// <summary>
	/// Summary description for GraphObject.
	/// </summary>
	public class PrireRelGraphObjectBlue
	{
		/// <summary>
		/// Leaves every field at its default: colours are Color.Empty, flags are false, and the
		/// title and axis strings are null until set.
		/// </summary>
		public PrireRelGraphObjectBlue()
		{
		}

		#region private fields
		private Color _colorPaneBorder;
		private Color _colorPaneBG;
		private Color _colorChartBorder;
		private Color _colorChartBG;
		private Color _colorAxisLine;
		private Color _colorGrid;
		private Color _colorTic;
		private bool _majorGridIsVisible;
		private bool _minorGridIsVisible;
		private Color _colorTextColor;
		private string _title;
		private string _xaxis;
		private string _yaxis;
		/// <summary>
		/// Bold, italic and underline are independent flags, and setting one never changes the
		/// others.
		/// </summary>
		private bool _isBold;
		private bool _isItalic;
		private bool _isUnderline;
	#endregion

	#region public methods
		public Color colorPaneBG
		{
			set	{_colorPaneBG = value;}
			get	{return _colorPaneBG;}
		}

		public Color colorChartBorder
		{
			set	{_colorChartBorder = value;}
			get	{return _colorChartBorder;}
		}

		public Color colorChartBG
		{
			set	{_colorChartBG = value;}
			get	{return _colorChartBG;}
		}

		public Color colorAxisLine
		{
			set	{_colorAxisLine = value;}
			get	{return _colorAxisLine;}
		}

		public Color colorGrid
		{
			set	{_colorGrid = value;}
			get	{return _colorGrid;}
		}

		public Color colorTic
		{
			set	{_colorTic = value;}
			get	{return _colorTic;}
		}

		public bool majorGridIsVisible
		{
			set	{_majorGridIsVisible = value;}
			get	{return _majorGridIsVisible;}
		}

		public bool minorGridIsVisible
		{
			set	{_minorGridIsVisible = value;}
			get	{return _minorGridIsVisible;}
		}

		public Color colorTextColor
		{
			set	{_colorTextColor = value;}
			get	{return _colorTextColor;}
		}

		public string title
		{
			set	{_title = value;}
			get	{return _title;}
		}

		public string xaxis
		{
			set	{_xaxis = value;}
			get	{return _xaxis;}
		}

		public string yaxis
		{
			set	{_yaxis = value;}
			get	{return _yaxis;}
		}

		public bool isBold
		{
			set	{_isBold = value;}
			get	{return _isBold;}
		}

		public bool isItalic
		{
			set	{_isItalic = value;}
			get	{return _isItalic;}
		}

		public bool isUnderline
		{
			set	{_isUnderline = value;}
			get	{return _isUnderline;}
		}

		/// <summary>
		/// Stores and returns its field exactly like the other properties, only with expanded
		/// accessors.
		/// </summary>
		public Color colorPaneBorder
		{
			get
			{
				return _colorPaneBorder;
			}
			set
			{
				_colorPaneBorder = value;
			}
		}
		#endregion
	}
}
