using System;
using ZedGraph;
using System.Drawing;

namespace PrireRel.Controls.Graph
{
    /// <summary>
    /// GraphPane whose AddCurve overloads build PrireRelLineItem curves on PrireRelPointPairList
    /// data.
    /// </summary>
    public class PrireRelGraphPane : GraphPane
    {
		/// <summary>
		/// Looks up a curve by its label through the pane's CurveList.
		/// </summary>
		public CurveItem this[string label] 
		{ 
			get { return CurveList[label]; }
		}

        public PrireRelGraphPane()
            : base()
        {
        }

        public PrireRelGraphPane(RectangleF paneRect, string paneTitle, string xTitle, string yTitle)
            : base(paneRect, paneTitle, xTitle, yTitle)
        {
        }

        /// <summary>
        /// Adds a <see cref="LineItem" /> to the current curve collection.
        /// </summary>
        /// <param name="label">The label for this curve</param>
        /// <param name="x">An array of double precision values that define
        /// the independent (X axis) values for this curve</param>
        /// <param name="y">An array of double precision values that define
        /// the dependent (Y axis) values for this curve</param>
        /// <param name="color">The color to be used for the curve line and symbols</param>
        /// <returns></returns>
        public LineItem AddCurve(string label, double[] x, double[] y, Color color)
        {
            // Without a symbol type, the curve gets SymbolType.UserDefined.
            return AddCurve(label, x, y, color, SymbolType.UserDefined);
        }

        /// <summary>
        /// Adds a <see cref="LineItem" /> to the current curve collection.
        /// </summary>
        /// <param name="label">The label for this curve</param>
        /// <param name="x">An array of double precision values that define
        /// the independent (X axis) values for this curve</param>
        /// <param name="y">An array of double precision values that define
        /// the dependent (Y axis) values for this curve</param>
        /// <param name="color">The color to be used for the curve line and symbols</param>
        /// <param name="symbolType">A <see cref="SymbolType" /> enum type that indicates
        /// the symbol type for the data points on this curve.</param>
        /// <returns></returns>
        public LineItem AddCurve(string label, double[] x, double[] y, Color color, SymbolType symbolType)
        {
            PrireRelPointPairList pairs = new PrireRelPointPairList();

            // The x and y arrays are paired by index into a new list.
            pairs.Add(x, y);
            return AddCurve(label, pairs, color, symbolType);
        }

        /// <summary>
        /// Adds a <see cref="LineItem" /> to the current curve collection.
        /// </summary>
        /// <param name="label">The label for this curve</param>
        /// <param name="pairs">A collection of <see cref="PointPair" /> values
        /// for this <see cref="CurveItem" /></param>
        /// <param name="color">The color to be used for the curve line and symbols</param>
        /// <param name="symbolType">A <see cref="SymbolType" /> enum type that indicates
        /// the symbol type for the data points on this curve.</param>
        /// <returns></returns>
        public PrireRelLineItem AddCurve(string label, PrireRelPointPairList pairs,
                    Color color, SymbolType symbolType)
        {
            PrireRelLineItem curve = new PrireRelLineItem(label, pairs, color, symbolType);
            CurveList.Add(curve);
            return curve;
        }

        public PrireRelLineItem AddCurve(PrireRelLineItem curve)
        {
            CurveList.Add(curve);
            return curve;
        }

    }

    public class PrireRelLineItem : LineItem
    {
        public PrireRelLineItem(string label)
            : base(label)
        {
        }

        public PrireRelLineItem(string label, Color color, SymbolType symbolType) :
            this(label, new PrireRelPointPairList(), color, symbolType)
        {
        }

        public PrireRelLineItem(string label, PrireRelPointPairList points, Color color, SymbolType symbolType) :
            base(label, points, color, symbolType)
        {
        }
    }

    public class PrireRelPointPair : PointPair
    {
        public PrireRelPointPair()
            : base()
        {
            init();
            update();
        }

        public PrireRelPointPair(double x, double y)
            : base(x, y)
        {
            init();
            update();
        }

        public PrireRelPointPair(double x, double y, string label)
            : base(x, y, label)
        {
            init();
            update();
        }

        public PrireRelPointPair(double x, double y, double z)
            : base(x, y, z)
        {
            init();
            update();
        }

        public PrireRelPointPair(double x, double y, double z, string label)
            : base(x, y, z, label)
        {
            init();
            update();
        }

        public PrireRelPointPair(PointF pt)
            : base(pt)
        {
            init();
            update();
        }

        public PrireRelPointPair(PointPair pp)
            : base(pp)
        {
            init();
            update();
        }

        public PrireRelPointPair(PrireRelPointPair pair)
            : base(pair)
        {
            this.XFormat = pair.XFormat;
            this.YFormat = pair.YFormat;
            this.Note = pair.Note;
            update();
        }
        
        private string _strXFormat;
        private string _strYFormat;

        private string _strNote;

        /// <summary>
        /// Default tooltip template shows height in cm and weight in kg; the Tag holds the text
        /// shown in the tooltip.
        /// </summary>
        private void init()
        {
            _strXFormat = "Height: {0}cm\n";
            _strYFormat = "Weight: {0}Kg\n";
            _strNote = null;
            this.Tag = "ToolTipText";
        }

        /// <summary>
        /// Rebuilds Tag from the formats and note, and a null part is skipped. For X=180 and Y=75
        /// the default formats give "Height: 180cm\nWeight: 75Kg", with the final newline trimmed.
        /// If all three parts are null, Tag keeps its earlier value.
        /// </summary>
        public void update()
        {
            string str = null;
            if(_strXFormat != null)
                str += String.Format(_strXFormat, this.X);
            if(_strYFormat != null)
                str += String.Format(_strYFormat, this.Y);
            if(_strNote != null)
                str += _strNote;
            if (str != null)
                this.Tag = str.Trim();
        }

        public string XFormat
        {
            set
            {
                _strXFormat = value;
                update();
            }
            get
            {
                return _strXFormat;
            }
        }

        public string YFormat
        {
            set
            {
                _strYFormat = value;
                update();
            }
            get
            {
                return _strYFormat;
            }
        }

        /// <summary>
        /// Hides the base X so that setting it through this type refreshes the tooltip; a set made
        /// through a PointPair reference skips the refresh.
        /// </summary>
        public new double X
        {
            set
            {
                base.X = value;
                update();
            }
            get
            {
                return base.X;
            }
        }

        public new double Y
        {
            set
            {
                base.Y = value;
                update();
            }
            get
            {
                return base.Y;
            }
        }

        public string Note
        {
            set
            {
                _strNote = value;
                update();
            }
            get
            {
                return _strNote;
            }
        }


        public override string ToString()
        {
            return "PrireRelGraph:\n" + base.ToString();
        }
    }

    public class PrireRelPointPairFormatter
    {
        private string _strXValueName;
        private string _strYValueName;
        private string _strXValueUnit;
        private string _strYValueUnit;
        
        public string XValueName
        {
            set { _strXValueName = value;}
            get { return _strXValueName;}
        }
        public string YValueName
        {
            set { _strYValueName = value;}
            get { return _strYValueName;}
        }
        public string XUnitLabel
        {
            set { _strXValueUnit = value;}
            get { return _strXValueUnit;}
        }
        public string YUnitLabel
        {
            set { _strYValueUnit = value;}
            get { return _strYValueUnit;}
        }
    }

    public class PrireRelPointPairList : PointPairList
    {
    }
}
