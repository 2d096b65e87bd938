/*
 * Builds the ZedGraph point's Tag from its X and Y values and an optional note, and keeps the Tag
 * current as they change. Each constructor sets the format strings and then calls update. Every
 * setter of XFormat, YFormat, Note, X and Y calls update again. X and Y hide the base members with
 * new, so writes made through a ZedGraph.PointPair reference change the base value without
 * refreshing the Tag.
 */
using System;
using System.Drawing;

namespace PrireRel.CybeTor.Controls.Graph
{
    public class TMGraphPointPair : ZedGraph.PointPair
    {
        /// <summary>
        /// Sets the default formats and a placeholder Tag; update overwrites that placeholder
        /// whenever at least one part yields text.
        /// </summary>
        private void init()
        {
            this._strXFormat = "Height: {0}cm\n";
            this._strYFormat = "Weight: {0}Kg\n";
            this._strNote = null;

            this.Tag = "ToolTipText";
        }

        public void update()
        {
            // Starts as null, and string += treats null as empty, so the first part appends
            // cleanly; if all three parts are null it stays null and the Tag is left untouched.
            string strNewTag = null;
            if (this._strXFormat != null)
            {
                strNewTag += string.Format(this._strXFormat, this.X);
            }

            if (this._strYFormat != null)
            {
                strNewTag += string.Format(this._strYFormat, this.Y);
            }

            if (this._strNote != null)
            {
                strNewTag += this._strNote;
            }

            if (strNewTag != null)
            {
                // Trim drops the newline ending the last format, so x=170, y=65 with the defaults
                // gives "Height: 170cm\nWeight: 65Kg".
                this.Tag = strNewTag.Trim();
            }
        }

        public TMGraphPointPair()
        {
            // init must run before update because update reads the format fields that init sets.
            init();
            update();
        }

        public TMGraphPointPair(double x, double y)
            : base(x, y)
        {
            init();
            update();
        }

        public TMGraphPointPair(double x, double y, string label)
            : base(x, y, label)
        {
            init();
            update();
        }

        public TMGraphPointPair(double x, double y, double z)
            : base(x, y, z)
        {
            init();
            update();
        }

        public TMGraphPointPair(double x, double y, double z, string label)
            : base(x, y, z, label)
        {
            init();
            update();
        }

        public TMGraphPointPair(PointF pt)
            : base(pt)
        {
            init();
            update();
        }

        public TMGraphPointPair(ZedGraph.PointPair pp)
            : base(pp)
        {
            init();
            update();
        }

        /// <summary>
        /// Skips init, so the source's formats and note, including null ones, carry over in place
        /// of the defaults.
        /// </summary>
        public TMGraphPointPair(TMGraphPointPair pair)
            : base(pair)
        {
            this.XFormat = pair.XFormat;
            this.YFormat = pair.YFormat;
            this.Note = pair.Note;
            update();
        }

        private string _strXFormat;
        public string XFormat
        {
            set
            {
                this._strXFormat = value;
                this.update();
            }
            get
            {
                return this._strXFormat;
            }
        }

        private string _strYFormat;
        public string YFormat
        {
            set
            {
                this._strYFormat = value;
                this.update();
            }
            get
            {
                return this._strYFormat;
            }
        }

        /// <summary>
        /// Hides the base X so that each assignment through this type rebuilds the Tag.
        /// </summary>
        new public double X
        {
            set
            {
                base.X = value;
                this.update();
            }
            get
            {
                return base.X;
            }
        }
        new public double Y
        {
            set
            {
                base.Y = value;
                this.update();
            }
            get
            {
                return base.Y;
            }
        }

        private string _strNote;
        public string Note
        {
            set
            {
                this._strNote = value;
                this.update();
            }
            get
            {
                return this._strNote;
            }
        }

        /// <summary>
        /// Prefixes the base text with "TMGraph:" and a newline.
        /// </summary>
        public override string ToString()
        {
            return "TMGraph:\n" + base.ToString();
        }
    }
}
