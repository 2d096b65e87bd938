/*
 * GlacialListView subclass that paints its own column headers, prints its rows, and saves its
 * column order and sort under a configuration name. Print builds a nested PrintDocument,
 * optionally shows the print dialog and then either previews or prints, and always disposes the
 * document afterwards. The document collects its rows when printing begins. On each page it scales
 * the column widths to the margin width, draws the header, grid and as many rows as fit, and then
 * reports whether more pages follow. LoadConfiguration and SaveConfiguration go through a static
 * configuration provider keyed by ConfigName. Dispose calls SaveConfiguration, so the column
 * layout is written on teardown as well.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;

using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;

using GlacialComponents;
using GlacialComponents.Controls.GlacialListView;

using System.Linq;

using PrireRel.Controls.Interfaces;

namespace PrireRel.CybeTor.Controls.ExGlacialListView {
    public class ExGlacialListView : GlacialListView, IConfigurableControl {
        private static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// These are the RGB parts of the header text colour used for the column whose index equals
        /// LastSortColumnIndex; every other header gets a fixed grey.
        /// </summary>
        protected const int COLOR_SELECTEDFONT_R = 243;
        protected const int COLOR_SELECTEDFONT_G = 77;
        protected const int COLOR_SELECTEDFONT_B = 0;

        /// <summary>
        /// Hooking both owner-draw events means every column header cell and the empty strip to the
        /// right of the last column are painted by this class.
        /// </summary>
        public ExGlacialListView() {
            this.BorderStyle = BorderStyle.None;
            this.BeforeDrawColumn += new GlacialComponents.Controls.GlacialListView.GlacialListView.GLVOwnerDrawEventHandler(ExGlacialListView_BeforeDrawColumn);
            this.AfterDrawHeader += new GlacialComponents.Controls.GlacialListView.GlacialListView.GLVOwnerDrawEventHandler(ExGlacialListView_AfterDrawHeader);

            this.AllowColumnReorder = true;
            this.AllowColumnResizing = true;
        }

        /// <summary>
        /// Skriver ListView'et ud til print
        /// </summary>
        public void Print(string UserName, string ReportTitle, bool ShowPreview, bool ShowConfig) {
            Print(UserName, ReportTitle, null, ShowPreview, ShowConfig);
        }

        /// <summary>
        /// A null ContextItem selects the three-argument constructor, which leaves _strContextItem
        /// null, so PrintPageHeader draws only the title.
        /// </summary>
        public void Print(string UserName, string ReportTitle, string ContextItem, bool ShowPreview, bool ShowConfig) {
            ListViewPrintDocument document;

            if (ContextItem == null) {
                document = new ListViewPrintDocument(this, UserName, ReportTitle);
            } else {
                document = new ListViewPrintDocument(this, UserName, ReportTitle, ContextItem);
            }

            // The dialog edits the document's printer settings; any result other than OK returns
            // at once, so nothing is previewed or printed.
            if (ShowConfig) {
                PrintDialog dlg = new PrintDialog();
                dlg.Document = document;

                if (dlg.ShowDialog(this.FindForm()) != DialogResult.OK) {
                    return;
                }
            }

            // The preview runs the same BeginPrint/PrintPage/EndPrint sequence as a direct print,
            // in a 700 by 600 window centred on the owning form.
            if (ShowPreview) {
                PrintPreviewDialog printPrvDlg = new PrintPreviewDialog();
                printPrvDlg.Document = document;
                printPrvDlg.StartPosition = FormStartPosition.CenterParent;
                printPrvDlg.Size = new Size(700, 600);

                printPrvDlg.ShowDialog(this.FindForm());
            } else {
                document.Print();
            }

            document.Dispose();
        }

        #region "Private"
        /// <summary>
        /// Draws each header cell by hand: a fill, a 1-pixel border whose height is reduced by one
        /// so the bottom edge stays inside the cell, and the column text offset 4 right and 2 down.
        /// FinishedDrawing is set after all drawing and disposal.
        /// </summary>
        private void ExGlacialListView_BeforeDrawColumn(object source, GLVDrawArgs args) {
            Font normalFont = new Font("Verdana", 8, FontStyle.Regular);

            Brush b = new SolidBrush(Color.FromArgb(242, 248, 253));

            args.Graphics.FillRectangle(b, args.ClientRect);
            Pen p = new Pen(Color.FromArgb(55, 188, 254), 1f);
            args.Graphics.DrawRectangle(p, new Rectangle(args.ClientRect.Left, args.ClientRect.Top, args.ClientRect.Width, args.ClientRect.Height - 1));

            Brush textBrush;
            if (this.LastSortColumnIndex == args.ColumnIndex) {
                textBrush = new SolidBrush(Color.FromArgb(COLOR_SELECTEDFONT_R, COLOR_SELECTEDFONT_G, COLOR_SELECTEDFONT_B));
            } else {
                textBrush = new SolidBrush(Color.FromArgb(85, 85, 85));
            }

            args.Graphics.DrawString(args.Column.Text, normalFont, textBrush, args.ClientRect.Left + 4, args.ClientRect.Top + 2);
            // The font, brushes and pen are created on every paint, so they are disposed here
            // before the handler returns.
            normalFont.Dispose();
            textBrush.Dispose();
            b.Dispose();
            p.Dispose();
            
            args.FinishedDrawing = true;
        }

        /// <summary>
        /// Paints the header area past the last visible column. scrollPos is the header origin
        /// shifted left by the horizontal scroll value. For example, with ClientRect.X 0, scroll
        /// value 50 and columns 100 and 120 wide, the strip starts at 170 and is ClientRect.Width
        /// minus 170 wide, ending at the right edge.
        /// </summary>
        private void ExGlacialListView_AfterDrawHeader(object source, GLVDrawArgs args) {
            int headerWidth = 0;
            // HorizontalScrollbar is cast to ScrollBar so that its Value can be read.
            int scrollPos = -1 * ((ScrollBar)this.HorizontalScrollbar).Value + args.ClientRect.X;
            for (int i = 0; i < this.Columns.VisibleColumns.Count; i++) {
                GLVColumn column = this.Columns.VisibleColumns[i];
                headerWidth += column.FullWidth;
            }

            Brush b = new SolidBrush(Color.FromArgb(242, 248, 253));
            args.Graphics.FillRectangle(b, scrollPos + headerWidth, args.ClientRect.Y, args.ClientRect.Width - scrollPos - headerWidth, args.ClientRect.Height);
            
            Pen p = new Pen(Color.FromArgb(55, 188, 254), 1f);
            args.Graphics.DrawRectangle(p, new Rectangle(scrollPos + headerWidth, args.ClientRect.Y, args.ClientRect.Width - scrollPos - headerWidth, args.ClientRect.Height - 1));
            b.Dispose();
            p.Dispose();
        }        

        /// <summary>
        /// Print state that must survive between pages lives in fields. _intNextLineToPrint and
        /// _intCurrentPageNo are reset in OnBeginPrint, so each print run, such as a preview and
        /// then a print from it, starts at row 0 and page 1.
        /// </summary>
        private class ListViewPrintDocument : PrintDocument {
            private Font _fntPrintingFont;
            private Font _fntHeaderFont;
            private ExGlacialListView _eglvListView;
            private ArrayList _arlLinesToPrint = new ArrayList(); //The lines to be printed - The list of GLVItems to print
            private int _intNextLineToPrint; //The next item to print - The index of the next GLVItem to print
            private int _intCurrentPageNo;
            private string _strUserName;
            private string _strReportTitle;
            private string _strContextItem;
            private DateTime _dtPrintDateTime;
            /// <summary>
            /// Both separator flags are set true in the constructor, and no other code here changes
            /// them.
            /// </summary>
            private bool _boolShowHorItemSeperaionLines;
            private bool _boolShowVerItemSeperaionLines;

            //Constructors
            public ListViewPrintDocument(ExGlacialListView _LV, string userName, string _reportTitle) {
                _eglvListView = _LV;
                _strUserName = userName;
                _strReportTitle = _reportTitle;

                _boolShowHorItemSeperaionLines = true;
                _boolShowVerItemSeperaionLines = true;
            }

            /// <summary>
            /// This constructor chains to the three-argument one first, so the user, title and
            /// separator flags are set before the context text.
            /// </summary>
            public ListViewPrintDocument(ExGlacialListView _LV, string _userName, string _reportTitle, string _contextItem)
                : this(_LV, _userName, _reportTitle) {
                _strContextItem = _contextItem;
            }
            //End Constructors

            //Overriden methods
            protected override void OnBeginPrint(PrintEventArgs e) {
                // The fonts are created per print run and disposed in OnEndPrint; the page methods
                // that read them depend on OnBeginPrint having run first.
                base.OnBeginPrint(e);

                _fntPrintingFont = new Font("Verdana", 10);
                _fntHeaderFont = new Font("Verdana", 12, FontStyle.Bold);

                _intNextLineToPrint = 0; //Restarts printing from the first line
                _intCurrentPageNo = 0; //Restarts page number from zero
                _dtPrintDateTime = DateTime.Now; //As this is the start of the printing process touch the printing time

                //Happens only once
                if (_arlLinesToPrint.Count < 1) {
                    // With more than one row selected only the selection is printed; with one or
                    // no row selected every item is printed. Because the list is filled only while
                    // it is empty, later runs of the same document reuse the rows gathered the
                    // first time.
                    if (_eglvListView.SelectedItems.Count > 1) {
                        IEnumerator myEnumerator = _eglvListView.SelectedItems.GetEnumerator();
                        while (myEnumerator.MoveNext())
                            _arlLinesToPrint.Add(myEnumerator.Current);
                    } else
                        _arlLinesToPrint.AddRange(_eglvListView.Items); //we loop through the list of GLVItems that we want to print
                }

                foreach (object obj in _arlLinesToPrint) {
                    GLVItem item = (GLVItem)obj;
                }
            }

            protected override void OnEndPrint(PrintEventArgs e) {
                base.OnEndPrint(e);

                _fntPrintingFont.Dispose();
                _fntHeaderFont.Dispose();
            }

            /// <summary>
            /// The ratio is the margin width divided by the summed column widths, and the sum
            /// starts at 1. For example, a margin width of 1000 and columns of 200 and 300 give
            /// 1000 / 501, about 1.996.
            /// </summary>
            protected virtual double CalculatePrintPageZoomRatio(ExGlacialListView lv, PrintPageEventArgs e) {
                int width = 1;

                for (int i = 0; i < lv.Columns.Count; i++) { //Calculate the columns width
                    width += lv.Columns[i].Width;
                }

                if (width == 0)
                    width = 1;

                return (double)e.MarginBounds.Width / (double)width;
            }

            /// <summary>
            /// Each column width is multiplied by the ratio, so the scaled widths fill about the
            /// margin width; index i matches Columns[i] in every later page method.
            /// </summary>
            protected virtual double[] CalculateScaledColumnWidths(ExGlacialListView lv, double ratio) {
                double[] widths = new double[lv.Columns.Count];

                for (int i = 0; i < lv.Columns.Count; i++) {
                    widths[i] = _eglvListView.Columns[i].Width * ratio;
                }

                return widths;
            }

            //Get the font used for the page header and footer
            protected virtual Font GetPageHeaderFont() {
                return _fntHeaderFont;
            }

            //Get the brush used for the page header and footer
            protected virtual Brush GetPageHeaderBrush() {
                return new SolidBrush(Color.Black);
            }

            //Prints the header of the page
            protected virtual void PrintPageHeader(string headerText, string contextText, PrintPageEventArgs e) {
                Graphics g = e.Graphics;

                // First we calculate the width of the text we print - so that we could center it
                SizeF stringSize = g.MeasureString(headerText, GetPageHeaderFont());
                SizeF contextSize = g.MeasureString(contextText, GetPageHeaderFont());

                // and we get its x,y position
                PointF headerPos = new PointF((e.PageBounds.Width - stringSize.Width) / 2, e.PageBounds.Top + 30);

                // And then we print it
                g.DrawString(headerText, GetPageHeaderFont(), GetPageHeaderBrush(), headerPos);

                // The context text is drawn only when it is non-null and non-empty, which is the
                // case only when Print was given a ContextItem.
                if (contextText != null && contextText != "") {
                    PointF contextPos = new PointF(e.MarginBounds.Right - contextSize.Width, e.PageBounds.Top + 30);
                    g.DrawString(contextText, GetPageHeaderFont(), GetPageHeaderBrush(), contextPos);
                }
            }

            protected virtual Font GetPageFooterFont() {
                return _fntPrintingFont;
            }

            protected virtual Brush GetPageFooterBrush() {
                return new SolidBrush(Color.Black);
            }

            /// <summary>
            /// The footer row sits 40 units plus the text height above the page bottom. The page
            /// label is centred, the print time is at the left margin and the user name is
            /// right-aligned at the right margin.
            /// </summary>
            protected virtual void PrintPageFooter(int currentPage, string printUser, DateTime printDate, PrintPageEventArgs e) {
                Graphics g = e.Graphics;

                string pageString = "Side " + currentPage;
                SizeF pageSize = g.MeasureString(pageString, _fntPrintingFont);

                // and we get its x,y position
                PointF pageFooterPos = new PointF((e.PageBounds.Width - pageSize.Width) / 2, e.PageBounds.Height - pageSize.Height - 40);

                // And then we print it
                g.DrawString(pageString, GetPageFooterFont(), GetPageFooterBrush(), pageFooterPos);

                // The time comes from _dtPrintDateTime, taken once in OnBeginPrint, so every page
                // of a run shows the same value in day/month/year hour:minute form.
                string sDate = _dtPrintDateTime.ToString("dd/MM/yyyy HH:mm");
                SizeF userSize = g.MeasureString(printUser, GetPageFooterFont());

                g.DrawString(sDate, GetPageFooterFont(), GetPageFooterBrush(), new PointF(e.MarginBounds.Left, e.PageBounds.Height - pageSize.Height - 40));
                g.DrawString(printUser, GetPageFooterFont(), GetPageFooterBrush(),
                    new PointF(e.MarginBounds.Right - userSize.Width, e.PageBounds.Height - pageSize.Height - 40));
            }

            //Prints the columns
            protected virtual Font GetPageColumnHeaderFont() {
                return _fntHeaderFont;
            }

            protected virtual Brush GetPageColumnHeaderBrush() {
                return new SolidBrush(Color.Black);
            }

            /// <summary>
            /// The column header band is one header-font line tall and lies directly above
            /// MarginBounds.Top, outside the row area. For example, with a line height of 19 and a
            /// top margin of 100, it spans y 81 to 100. The band is boxed, then each title is drawn
            /// in its scaled cell with a divider at the cell's right edge.
            /// </summary>
            protected virtual void PrintPageColumnHeaders(ExGlacialListView lv, double[] scaledWidths, PrintPageEventArgs e) {
                Graphics g = e.Graphics;
                double nextX = e.MarginBounds.Left;
                int height = (int)_fntHeaderFont.GetHeight(g);
                int nextY = e.MarginBounds.Top - height;

                Pen p;
                // The using block disposes the border pen only after both the box and all column
                // dividers are drawn.
                using (p = GetBorderLinePen()) {
                    #region borders
                    g.DrawLine(p, new PointF(e.MarginBounds.Left, nextY), new PointF(e.MarginBounds.Right, nextY));
                    g.DrawLine(p, new PointF(e.MarginBounds.Left, e.MarginBounds.Top), new PointF(e.MarginBounds.Right, e.MarginBounds.Top));
                    g.DrawLine(p, new PointF(e.MarginBounds.Left, nextY), new PointF(e.MarginBounds.Left, e.MarginBounds.Top));
                    g.DrawLine(p, new PointF(e.MarginBounds.Right, nextY), new PointF(e.MarginBounds.Right, e.MarginBounds.Top));
                    #endregion

                    for (int i = 0; i < _eglvListView.Columns.Count; i++) {
                        double width = scaledWidths[i];

                        RectangleF rf = new RectangleF((float)nextX, (float)nextY, (float)width, (float)height);
                        g.DrawString(_eglvListView.Columns[i].Text, GetPageColumnHeaderFont(), GetPageColumnHeaderBrush(), rf);

                        nextX += width;

                        g.DrawLine(p, new PointF((float)nextX, nextY), new PointF((float)nextX, e.MarginBounds.Top));
                    }
                }
            }

            //Prints the lines
            protected virtual Font GetLineFont() {
                return _fntPrintingFont;
            }

            protected virtual Brush GetLineBrush() {
                return new SolidBrush(Color.Black);
            }

            //Prints a GLVItem and return how tall it was when printed
            protected virtual double PrintListViewItem(GLVItem item, double x, double y, double h, double[] scaledWidths, PrintPageEventArgs e) {
                Graphics g = e.Graphics;

                for (int i = 0; i < _eglvListView.Columns.Count; i++) {
                    string strLine = item.SubItems[i].Text;
                    double width = scaledWidths[i];
                    RectangleF rf = new RectangleF((float)x, (float)y, (float)width, (float)h);

                    Brush lineBrush = GetLineBrush();

                    g.DrawString(strLine, GetLineFont(), lineBrush, rf);

                    lineBrush.Dispose();

                    x += width;
                }

                return h;

            }

            //This version is called the first time we print a line - only then we need to know the height of the line
            //To calculate this we need to know the string and the width of the column it is printed in
            protected virtual double CalculateItemHeight(GLVItem item, Font lineFont, double[] scaledWidths, PrintPageEventArgs e) {
                Graphics g = e.Graphics;
                double height = 0;

                for (int i = 0; i < _eglvListView.Columns.Count; i++) {
                    string strLine = item.SubItems[i].Text;
                    double itemHeight = g.MeasureString(strLine, lineFont, (int)scaledWidths[i]).Height;

                    height = itemHeight < height ? height : itemHeight;
                }

                return height;
            }

            /// <summary>
            /// A new pen is returned on every call, so each caller wraps it in using.
            /// </summary>
            protected virtual Pen GetItemSeperationLinePen() {
                Pen p = new Pen(new SolidBrush(Color.Black));
                p.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot;

                return p;
            }

            protected virtual Pen GetBorderLinePen() {
                Pen p = new Pen(new SolidBrush(Color.Black));

                return p;
            }

            /// <summary>
            /// Fills the margin area from the top and returns the index of the first row not
            /// printed. A row that fits gets a dotted line above it, except the first row on the
            /// page, and uses up its height. For example, with a margin height of 700 and rows of
            /// 300, 300 and 200, two rows print, 100 remains, and the third row stops the loop,
            /// returning its index.
            /// </summary>
            protected virtual int PrintListViewItemsForPage(ArrayList items, int next, double[] scaledWidths, PrintPageEventArgs e) {
                double nextY = e.MarginBounds.Top;
                double nextX = e.MarginBounds.Left;

                double remaining = e.MarginBounds.Height;
                double curLine = 0;

                while (next < items.Count) {
                    Graphics g = e.Graphics;
                    //Look upp the GLVItem and get the height, to see if it would fit:
                    GLVItem item = (GLVItem)items[next];
                    double newHeight = CalculateItemHeight(item, GetLineFont(), scaledWidths, e);

                    if (newHeight <= remaining) {
                        if (curLine > 0 && _boolShowHorItemSeperaionLines) {
                            Pen dottedLinePen;

                            using (dottedLinePen = GetItemSeperationLinePen())
                                g.DrawLine(dottedLinePen, new PointF(e.MarginBounds.Left, (float)nextY), new PointF(e.MarginBounds.Right, (float)nextY));
                        }

                        nextY += PrintListViewItem(item, nextX, nextY, newHeight, scaledWidths, e);

                        remaining -= newHeight;

                    } else {
                        // curLine 0 means nothing has been printed on this page yet. A row that is
                        // too tall is then clipped to the remaining height instead of being
                        // deferred, so pagination still moves forward. After that, remaining is 0,
                        // so the next row only fits if its height is 0.
                        if (curLine != 0) {
                            break; //Leave the loop if something was not printed - starting a new page
                        }

                        nextY += PrintListViewItem(item, nextX, nextY, remaining, scaledWidths, e);

                        remaining = 0;
                    }

                    next++;
                    curLine++;
                }

                return next;
            }

            //Prints the page borders
            protected virtual void PrintPageBorders(PrintPageEventArgs e) {
                Graphics g = e.Graphics;

                Pen p;

                using (p = GetBorderLinePen()) {
                    g.DrawLine(p, new PointF(e.MarginBounds.Left, e.MarginBounds.Top), new PointF(e.MarginBounds.Right, e.MarginBounds.Top));
                    g.DrawLine(p, new PointF(e.MarginBounds.Left, e.MarginBounds.Bottom), new PointF(e.MarginBounds.Right, e.MarginBounds.Bottom));
                    g.DrawLine(p, new PointF(e.MarginBounds.Left, e.MarginBounds.Top), new PointF(e.MarginBounds.Left, e.MarginBounds.Bottom));
                    g.DrawLine(p, new PointF(e.MarginBounds.Right, e.MarginBounds.Top), new PointF(e.MarginBounds.Right, e.MarginBounds.Bottom));
                }
            }

            //Print vertikale streger i alle bortset fra sidste kolonne (status)
            protected virtual void PrintPageGridVerticalLines(PrintPageEventArgs e, double[] scaledWidths) {
                Graphics g = e.Graphics;

                if (_boolShowVerItemSeperaionLines) {
                    Pen dottedLinePen;
                    using (dottedLinePen = GetItemSeperationLinePen()) {
                        float x = e.MarginBounds.Left;

                        // The loop bound is Length - 2. For example, 5 columns give lines at the
                        // right edges of the first three columns only, and fewer than 3 columns
                        // give no lines.
                        for (int i = 0; i < scaledWidths.Length - 2; i++) {
                            x += (float)scaledWidths[i];

                            g.DrawLine(dottedLinePen, new PointF(x, e.MarginBounds.Top), new PointF(x, e.MarginBounds.Bottom));
                        }
                    }
                }
            }

            //Hook that is called when we really print each page ( When PrintPage even is raised )
            protected override void OnPrintPage(PrintPageEventArgs e) {
                base.OnPrintPage(e);

                _intCurrentPageNo++;

                double ratio = CalculatePrintPageZoomRatio(_eglvListView, e);
                double[] scaledWidths = CalculateScaledColumnWidths(_eglvListView, ratio);

                // Print the page header
                PrintPageHeader(_strReportTitle, _strContextItem, e);

                //Print the column headers
                PrintPageColumnHeaders(_eglvListView, scaledWidths, e);

                //Print the page border
                PrintPageBorders(e);

                // Print the lines seperating the column headers
                PrintPageGridVerticalLines(e, scaledWidths);

                //Print the GLVItems that exsist:
                _intNextLineToPrint = PrintListViewItemsForPage(_arlLinesToPrint, _intNextLineToPrint, scaledWidths, e);

                //Print the page footer
                PrintPageFooter(_intCurrentPageNo, _strUserName, _dtPrintDateTime, e);

                //Should we print another page
                if (_intNextLineToPrint < _arlLinesToPrint.Count) {
                    e.HasMorePages = true;

                    return;
                }

                e.HasMorePages = false;
            }

            /// <summary>
            /// Only the list view reference is dropped here; the print fonts are released in
            /// OnEndPrint instead.
            /// </summary>
            protected override void Dispose(bool disposing) {
                if (disposing) {
                    _eglvListView = null;
                }
            }

            /// <summary>
            /// Every page is forced to landscape before it prints, whatever orientation the dialog
            /// chose.
            /// </summary>
            protected override void OnQueryPageSettings(QueryPageSettingsEventArgs e) {
                e.PageSettings.Landscape = true;
            }
        }
        #endregion

        #region Configuration
        /// <summary>
        /// configName keys both loading and saving; when it is null or empty, neither method
        /// touches the provider.
        /// </summary>
        private string configName; 
        /// <summary>
        /// Reorders the columns by the stored name list and then applies the stored sort. For
        /// example, columns A, B, C, D with a stored order of C, A, X become C, A, B, D, because
        /// the unknown name X is skipped and the unlisted columns follow in their old order.
        /// </summary>
        public void LoadConfiguration() {
            IEnumerable<string> columnOrder = null;
            string sortColumn = "";
            bool ascending = true;

            if (!string.IsNullOrEmpty(configName)) {
                columnOrder = PrireRel.Configuration.Statics.TMCSimpleConfigProvider.GetColumnOrder(configName);
                sortColumn = PrireRel.Configuration.Statics.TMCSimpleConfigProvider.GetSortColumn(configName, out ascending);
            }

            if (columnOrder != null && columnOrder.Count() > 0) {
                // The columns are copied into a temporary collection first, because Columns.Clear
                // empties the only collection holding them.
                GLVColumnCollection tempColumns = new GLVColumnCollection(this);

                foreach (GLVColumn col in Columns) {
                    tempColumns.Add(col);
                }

                Columns.Clear();
                int i = 0;
                foreach (string item in columnOrder) {
                    if (tempColumns[item] != null) {
                        Columns.Add(tempColumns[item]);
                        i++;
                    }
                }
                // Appends every column not yet added, in its original order.
                for (i = 0; i < tempColumns.Count; i++) {
                    if (Columns[tempColumns[i].Name] == null) {
                        Columns.Add(tempColumns[i]);
                    }
                }
            }

            // The sort is applied only when a sort column name was stored and that column still
            // exists after the reorder.
            if (!string.IsNullOrEmpty(sortColumn) && Columns[sortColumn] != null) {
                Columns[sortColumn].SortDirection = ascending ? GlacialComponents.Controls.GLVCommon.GSortDirectionTypes.Ascending : GlacialComponents.Controls.GLVCommon.GSortDirectionTypes.Descending;
                Columns[sortColumn].Sort(this);
            }
        }

        /// <summary>
        /// Writes the column names by visible position, plus the sort column's name and direction,
        /// but only when the list has been sorted (LastSortColumnIndex is not negative).
        /// </summary>
        public void SaveConfiguration() {
            if (!string.IsNullOrEmpty(configName)) {
                PrireRel.Configuration.IGLacialListviewConfigProvider provider = PrireRel.Configuration.Statics.TMCSimpleConfigProvider;
                string[] colOrder = new string[Columns.Count];
                foreach (GLVColumn col in Columns) {
                    // Each name is placed at the column's visible index, so the stored array
                    // follows display order, which LoadConfiguration replays.
                    int index = Columns.VisibleIndexOf(col);
                    colOrder[index] = col.Name;
                }
                provider.SetColumnOrder(configName, colOrder);

                if (this.LastSortColumnIndex >= 0) {
                    provider.SetSortColumn(configName, Columns[this.LastSortColumnIndex].Name, Columns[this.LastSortColumnIndex].CurrentSortDirection == GlacialComponents.Controls.GLVCommon.GSortDirectionTypes.Ascending);
                }
            }
        }

        public string ConfigName {
            get { return configName; }
            set { configName = value; }
        }


        /// <summary>
        /// OBS: We actually also save the configuration in an explicit manner, because we need
        /// the listview in its current state when saving the config.
        /// It is saved here, so we never forget.
        /// </summary>
        /// <param name="disposing"></param>
        protected override void Dispose(bool disposing) {
            ((IConfigurableControl)this).SaveConfiguration();
            base.Dispose(disposing);
        }
        #endregion

        #region Sorting
        /// <summary>
        /// En mærkelig bug gør, at når der trykkes F5 for at opdatere listen, så sættes sorteringen til det valgte column
        /// til Natural. Efter F5 eller lign. sorteres listen derfor igen efter den sidst valgte kolonne, hvis der er en.
        /// </summary>
        public void PerformSort() {
            // This re-sorts with the column's stored sort setting. When the list has never been
            // sorted, the index is negative and nothing happens.
            if (this.LastSortColumnIndex >= 0) {
                this.Columns[this.LastSortColumnIndex].Sort(this);
            }
        }
        #endregion
    }
}
