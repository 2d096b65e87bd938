using System;
using System.Resources;
using System.Drawing;
using ZedGraph;

namespace PrireRel.CybeTor.Controls.Graph
{
	/// <summary>
	/// <para>The derived GraphPane class that wraps common graph functionality.</para>
	/// </summary>
	public class TMGraphPane : GraphPane
	{
		/// <summary>
		/// Named array accessor of current curve -- dictionary lookup
		/// based on label.
		/// </summary>
		new public CurveItem this[string label]
		{
			// Lookup goes by label text. AddCurve never checks for an existing label, so two
			// curves may share one.
			get { return CurveList[label]; }
		}

		/// <summary>
		/// Default GraphPane constructor.
		/// </summary>
		public TMGraphPane()
			: base()
		{
		}

		/// <summary>
		/// Class constructor.
		/// </summary>
		public TMGraphPane(RectangleF paneRect, string paneTitle, string xTitle, string yTitle)
			: base(paneRect, paneTitle, xTitle, yTitle)
		{
		}

		/// <summary>
		/// Add a new curve to our current pane. This curve has UserDefined as
		/// the default symbol type.
		/// </summary>
		/// <param name="label">Key and label for this curve</param>
		/// <param name="x">Array of X values for this curve</param>
		/// <param name="y">Array of Y values for this curve</param>
		/// <param name="color">Color for the center of the symbol</param>
		/// <returns>Returns the created ZedGraph.LineItem.</returns>
		public LineItem AddCurve(string label, double[] x, double[] y, Color color)
		{
			// Curves from this overload get SymbolType.UserDefined unless the five-argument
			// overload is used.
			return AddCurve(label, x, y, color, SymbolType.UserDefined);
		}

		/// <summary>
		/// Add a new curve to our current pane.
		/// </summary>
		/// <param name="label">Key and label for this curve.</param>
		/// <param name="x">Array of X values for this curve.</param>
		/// <param name="y">Array of Y values for this curve.</param>
		/// <param name="color">Color for the center of the symbol</param>
		/// <param name="symbolType">Symbol type for this curve</param>
		/// <returns></returns>
		public LineItem AddCurve(string label, double[] x, double[] y, Color color, SymbolType symbolType)
		{
			// The declared return type is LineItem, but the object returned is a TMGraphLineItem
			// from the overload below.
			TMGraphPointPairList points1 = new TMGraphPointPairList();
			points1.Add(x, y);
			return AddCurve(label, points1, color, symbolType);
		}

		/// <summary>
		/// Add a new curve to our current pane.
		/// </summary>
		/// <param name="label">Key and label for this curve.</param>
		/// <param name="pairs">List of double x and y pairs that make up this curve.</param>
		/// <param name="color">Color for the center of the symbol.</param>
		/// <param name="symbolType">Symbol type for this curve.</param>
		/// <returns>Returns the created TMGraphLineItem.</returns>
		public TMGraphLineItem AddCurve(string label, TMGraphPointPairList pairs, Color color, SymbolType symbolType)
		{
			// TMGraphLineItem creates a curve with the given settings.
			TMGraphLineItem curve = new TMGraphLineItem(label, pairs, color, symbolType);

			// The TMGraphLineItem object just created is added to the CurveList.
			CurveList.Add(curve);

			// No AxisChange happens here, so the caller must recalculate scales and refresh before
			// the new points affect the axes.
			return curve;
		}

		/// <summary>
		/// Add a new curve to our current pane.
		/// </summary>
		/// <param name="curve">TMGraphLineItem.</param>
		/// <returns>Returns the TMGraphLineItem.</returns>
		public TMGraphLineItem AddCurve(TMGraphLineItem curve)
		{
			// The given instance is added as is. Adding the same instance twice puts it in the
			// list twice.
			CurveList.Add(curve);
			return curve;
		}
	}
}
