/*
 * Lays out Windows Forms controls on pages and sends them either to a printer or preview through
 * PrintForm, or into an A4 PDF built with iTextSharp from bitmaps of the controls. Adding a
 * control wraps it in an Element, which records the control's parent, child index, dock, anchor,
 * size and position. Each print method sets the landscape and preview flags and then runs the same
 * steps. It expands list views that are too tall into extra elements, hides the parent form, and
 * takes the original controls off their parents. It then splits the elements into pages, renders
 * them, and in a finally block reverts every original element and shows the form again. Add
 * controls first, using AddPageBreak where a new page should start, then call a print method;
 * Reset empties the list for reuse.
 */
using Microsoft.VisualBasic.PowerPacks.Printing;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;

using iTextSharp.text;
using iTextSharp.text.pdf;
using System.Diagnostics;
using System.Reflection;

namespace PrireRel.Framework
{
    public class ControlPrinter : IDisposable
    {
        /// <summary>
        /// Read by HandleBigTextBox and OriginalTextBox.Revert. When true, a shortened text box
        /// whose element refuses its new height also gets its grandparent resized. Revert then
        /// restores the saved ancestor heights and the box height. When false, Revert restores only
        /// the text.
        /// </summary>
        public static bool EnableParentResizeWorkaround = true;

        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Used by GeneratePDF to push the capture form, after it is shown, a further width and
        /// height up and to the left.
        /// </summary>
        [DllImport("User32.dll", SetLastError = true, CharSet = CharSet.Ansi)]
        static extern bool MoveWindow(IntPtr hWnd, int x, int y, int w, int h, bool repaint);

        //This is the PrintForm
        private PrintForm pf;
        private bool landscape; //print landscale
        /// <summary>
        /// Because this starts true, the first added element gets onNewPage. Both page loops begin
        /// with no current page and rely on that first element to create one.
        /// </summary>
        private bool forceNewPage = true; //Always print on first page
        private bool preview; //Print as preview or print to printer

        //Used for listview/requisitions
        private List<Element> elements;
        /// <summary>
        /// The form of the first added control that has one. Later controls on other forms do not
        /// replace it, so only this form is hidden while printing and shown again afterwards.
        /// </summary>
        private System.Windows.Forms.Form parentForm;

        /// <summary>
        /// Room kept at the top of each printed page for the title and page labels. InternalPrint
        /// sets it to 0 or 20 from Title. The PDF path never resets it, yet HandleListView still
        /// subtracts its current value when splitting list views.
        /// </summary>
        private int titleHeight = 20; //Height of the title header
        /// <summary>
        /// Text boxes that HandleBigTextBox shortened for the PDF, kept so their text and heights
        /// can be restored in InternalPrintPDF's finally block.
        /// </summary>
        private List<OriginalTextBox> modifiedTextBoxes = new List<OriginalTextBox>();

        /// <summary>
        /// Applied to all four margins of the PrintForm printer settings in CalcMaxWidth and
        /// CalcMaxHeight. The PDF path uses its own fixed margins instead.
        /// </summary>
        public int Margin { get; set; }
        public bool AllowWidthResize { get; set; }
        public bool ForceStretchWidth { get; set; }
        public bool AllowHeightResize { get; set; }
        public String Title { get; set; }
        /// <summary>
        /// The constructors that take controls copy them here as well as adding them as elements.
        /// Pagination and reverting read the element list, not this one.
        /// </summary>
        public List<Control> Controls { get; set; }


        #region Public Methods

        #region Control to printer methods
        /// <summary>
        /// Generate a print
        /// </summary>
        public ControlPrinter()
        {
            // Title starts as an empty string rather than null, so InternalPrint's comparison with
            // "" gives a titleHeight of 0 until a title is set.
            Title = "";
            Margin = 10;
            this.landscape = false;
            AllowHeightResize = false;
            AllowWidthResize = false;
            ForceStretchWidth = false;
            elements = new List<Element>();
            pf = new PrintForm();
            Controls = new List<Control>();
        }
        public ControlPrinter(String title)
            : this()
        {
            this.Title = title;
        }
        public ControlPrinter(String title, Control[] controls)
            : this(title)
        {
            // Every control goes both into Controls and through AddControls. The first control
            // becomes an element on a new page because forceNewPage is still true.
            this.Controls.AddRange(controls);
            AddControls(controls);
        }
        /// <summary>
        /// ToArray is called on the list before any other work, so a null list throws a
        /// NullReferenceException there.
        /// </summary>
        public ControlPrinter(String title, List<Control> controls)
            : this(title, controls.ToArray())
        {

        }
        public ControlPrinter(Control[] controls)
            : this()
        {
            this.Controls.AddRange(controls);
            AddControls(controls);
        }
        public ControlPrinter(List<Control> controls)
            : this(controls.ToArray())
        {

        }

        /// <summary>
        /// Reset the controlprinter, clear all elements
        /// </summary>
        public void Reset()
        {
            // Empties the elements and turns forceNewPage back on, so the next added control
            // starts a page. parentForm and modifiedTextBoxes are kept.
            elements.Clear();
            forceNewPage = true;
        }

        /// <summary>
        /// Prints a PDF
        /// </summary>
        public void PrintPDF()
        {
            preview = false;
            landscape = false;
            // A null file name makes GeneratePDF create a unique temporary .pdf file.
            this.PrintPDF(null);
        }
        public void PrintPDF(string pdffilename)
        {
            preview = false;
            landscape = false;
            // Portrait output always uses the A4 size computed in InternalPrintPDF unless a forced
            // width or height replaces it.
            InternalPrintPDF(pdffilename, true, null, null);
        }
        public void PrintPDF(string pdffilename, int? forcedWidth, int? forcedHeight)
        {
            preview = false;
            landscape = false;
            // A non-null forcedWidth or forcedHeight replaces the computed usable area of the
            // page, both for pagination and for the capture form.
            InternalPrintPDF(pdffilename, true, forcedWidth, forcedHeight);
        }

        /// <summary>
        /// Prints a PDF in landscape mode
        /// </summary>
        public void PrintPDFLandscape()
        {
            PrintPDFLandscape(null);
        }
        public void PrintPDFLandscape(string pdffile)
        {
            PrintPDFLandscape(pdffile, null, null);
        }
        public void PrintPDFLandscape(string pdffilename, int? forcedWidth, int? forcedHeight)
        {
            preview = false;
            landscape = true;
            // The landscape flag makes InternalPrintPDF use a rotated A4 page.
            InternalPrintPDF(pdffilename, true, forcedWidth, forcedHeight);
        }

        /// <summary>
        /// Print directly to the printer
        /// </summary>
        public void Print()
        {
            preview = false;
            landscape = false;
            // Each print method sets both flags before it runs, so a previous landscape or preview
            // call never carries over.
            InternalPrint();
        }

        /// <summary>
        /// Print directly to the printer in Landscape
        /// </summary>
        public void PrintLandscape()
        {
            preview = false;
            landscape = true;
            InternalPrint();
        }

        /// <summary>
        /// Prints using a preview window
        /// </summary>
        public void PrintPreview()
        {
            landscape = false;
            preview = true;
            // Preview sets PrintAction.PrintToPreview in PrintPage for every page.
            InternalPrint();
        }

        /// <summary>
        /// Prints using a preview window in Landscape
        /// </summary>
        public void PrintPreviewLandscape()
        {
            landscape = true;
            preview = true;
            InternalPrint();
        }

        /// <summary>
        /// Inserts a forced pagebreak
        /// </summary>
        public void AddPageBreak()
        {
            // Only the next added control is marked. Several calls in a row still give a single
            // break, because the flag is just set to true again.
            forceNewPage = true;
        }

        /// <summary>
        /// Adds a control to the print
        /// </summary>
        /// <param name="c"></param>
        public void AddControl(Control c)
        {
            InternalAddControl(c);
        }

        public void AddControls(IEnumerable<Control> controls)
        {
            foreach (var c in controls)
                InternalAddControl(c);
        }

        /// <summary>
        /// Adds a control to the print, with a forced size
        /// </summary>
        /// <param name="c"></param>
        /// <param name="width"></param>
        /// <param name="height"></param>
        public void AddControl(Control c, int width, int height)
        {
            // The forced size becomes the element's WantedSize. The control is resized to it only
            // while printing, and Revert restores the size recorded when it was added.
            InternalAddControl(c, new Size(width, height));
        }

        public void AddText(string s)
        {
            // The new label has no parent, so its element is never taken off a parent or put back.
            // FindForm finds no form for it either, so it cannot become parentForm.
            PrireRel.Controls.Label c = new PrireRel.Controls.Label();
            c.Text = s;
            // The 9999 width is cut down when the page is rendered: PrintPage clamps it to
            // maxWidth and GeneratePDF to the capture form's width.
            c.Width = 9999;
            InternalAddControl(c);
        }
        #endregion

        #region Helper methods
        /// <summary>
        /// Calculates the max width of the printing area
        /// </summary>
        /// <returns></returns>
        public int CalcMaxWidth()
        {
            //Calculate the maximum page area available
            System.Drawing.Printing.PrinterSettings ps = pf.PrinterSettings;
            // These settings are written into the PrintForm's own printer settings, so they stay
            // in place for the later pf.Print calls.
            ps.DefaultPageSettings.Margins.Top = Margin;
            ps.DefaultPageSettings.Margins.Bottom = Margin;
            ps.DefaultPageSettings.Margins.Left = Margin;
            ps.DefaultPageSettings.Margins.Right = Margin;
            ps.DefaultPageSettings.Landscape = landscape;

            // Usable height is the floored printable height minus the top and bottom margins. For
            // example, a printable area of 827 by 1169 with Margin 10 gives 1149 before the fixed
            // deductions.
            int maxheight = Convert.ToInt32(Math.Floor(PrintableArea(ps.DefaultPageSettings).Height));
            maxheight -= ps.DefaultPageSettings.Margins.Bottom;
            maxheight -= ps.DefaultPageSettings.Margins.Top;

            int maxwidth = Convert.ToInt32(Math.Floor(PrintableArea(ps.DefaultPageSettings).Width));
            maxwidth -= ps.DefaultPageSettings.Margins.Left;
            maxwidth -= ps.DefaultPageSettings.Margins.Right;

            // PrintableArea gives portrait sizes, so for landscape the width and height are
            // swapped here.
            if (landscape)
            {
                int t = maxheight;
                maxheight = maxwidth;
                maxwidth = t;
            }
            //Make some adjustments to avoid the controls being printed outside the page

            if (landscape)
            {
                maxwidth -= 43;
                maxheight -= 33;
            }
            else
            {
                maxwidth -= 33;
                maxheight -= 43;
            }
            return maxwidth;
        }

        /// <summary>
        /// Calculates the maximum height avaialbe for printing an area
        /// </summary>
        /// <returns></returns>
        public int CalcMaxHeight()
        {
            //Calculate the maximum page area available
            System.Drawing.Printing.PrinterSettings ps = pf.PrinterSettings;
            // Repeats CalcMaxWidth's steps in full but returns the height. Both methods have to be
            // changed together, or the width and height will stop matching.
            ps.DefaultPageSettings.Margins.Top = Margin;
            ps.DefaultPageSettings.Margins.Bottom = Margin;
            ps.DefaultPageSettings.Margins.Left = Margin;
            ps.DefaultPageSettings.Margins.Right = Margin;
            ps.DefaultPageSettings.Landscape = landscape;

            int maxheight = Convert.ToInt32(Math.Floor(PrintableArea(ps.DefaultPageSettings).Height));
            maxheight -= ps.DefaultPageSettings.Margins.Bottom;
            maxheight -= ps.DefaultPageSettings.Margins.Top;

            int maxwidth = Convert.ToInt32(Math.Floor(PrintableArea(ps.DefaultPageSettings).Width));
            maxwidth -= ps.DefaultPageSettings.Margins.Left;
            maxwidth -= ps.DefaultPageSettings.Margins.Right;

            if (landscape)
            {
                int t = maxheight;
                maxheight = maxwidth;
                maxwidth = t;
            }
            //Make some adjustments to avoid the controls being printed outside the page

            if (landscape)
            {
                maxwidth -= 43;
                maxheight -= 33;
            }
            else
            {
                maxwidth -= 33;
                maxheight -= 43;
            }
            return maxheight;
        }

        /// <summary>
        /// The part of the page the printer prints, in portrait terms. Mono gives no printable
        /// area (an empty rectangle), so there the whole paper stands for it.
        /// </summary>
        private static RectangleF PrintableArea(PageSettings page)
        {
            return page.PrintableArea.IsEmpty ? new RectangleF(0, 0, page.PaperSize.Width, page.PaperSize.Height) : page.PrintableArea;
        }
        #endregion
        #endregion

        #region PrivateMethods
        #region InternalAddControl
        /// <summary>
        /// Inserts control into the possible controls to be printed on the page
        /// </summary>
        /// <param name="c"></param>
        private void InternalAddControl(Control c)
        {
            // A control added without a forced size keeps the size it has at this moment as its
            // wanted size.
            InternalAddControl(c, c.Size);
        }
        private void InternalAddControl(Control c, Size wantedSize)
        {
            // The Element constructor records the parent and layout now. Revert therefore returns
            // the control to this state, even if it was moved or resized after being added.
            Element e = new Element(c);
            e.WantedSize = wantedSize;
            // Only one element takes up each pending break, and the flag is then cleared.
            if (forceNewPage)
            {
                e.onNewPage = true;
                forceNewPage = false;
            }
            elements.Add(e);

            if (parentForm == null)
            {
                Form f = e.control.FindForm();
                if (f != null)
                {
                    parentForm = f;
                }
            }
        }
        #endregion

        #region Print
        /// <summary>
        /// Generates a list of printelements from the selected controls
        /// </summary>
        /// <param name="maxWidth"></param>
        /// <param name="maxHeight"></param>
        /// <returns></returns>
        private List<Element> GeneratePrintElements(int maxWidth, int maxHeight)
        {
            // Builds a new list. Each added element comes first, followed at once by any extra
            // elements HandleListView makes for a list view. HandleListView may also shrink the
            // base element's own WantedSize.
            List<Element> printelements = new List<Element>();
            foreach (Element e in elements)
            {
                printelements.Add(e);
                Control c = e.control;
                // Only controls of the PrireRel list view type are checked. The instance is then
                // cast to ListView inside HandleListView.
                if (typeof(PrireRel.Controls.ListView).IsAssignableFrom(c.GetType()))
                {
                    printelements.AddRange(HandleListView(maxHeight, e));

                }
            }
            return printelements;
        }

        /// <summary>
        /// Measures the list's full height from the bottom of its last item plus 5. If that exceeds
        /// the usable page height (maxHeight minus titleHeight), the base element is cut to that
        /// height and extra copy elements are made, one for each further block of items. Example:
        /// 100 items with 30 visible gives lastVisibleIdx 29. Copies then start at items 30, 60 and
        /// 90, and remainingItems goes 70, 40, 10, -20. Returns only the copies.
        /// </summary>
        private IEnumerable<Element> HandleListView(int maxHeight, Element e)
        {
            List<Element> printelements = new List<Element>();
            ListView lv = ((ListView)e.control);
            if (lv.Items.Count > 0)
            {
                var item = lv.Items[lv.Items.Count - 1];
                // WantedSize is a field on the class, not a property, so its Height can be
                // assigned in place here.
                e.WantedSize.Height = item.GetBounds(ItemBoundsPortion.Entire).Bottom + 5;

                if (e.WantedSize.Height > (maxHeight - titleHeight))
                {
                    //Resize the listview
                    e.WantedSize.Height = (maxHeight - titleHeight);
                    log.Debug("Max height : " + (maxHeight - titleHeight));
                    log.Debug("listview wanted hight set to : " + e.WantedSize.Height);
                    log.Debug("listview hight now : " + lv.Height);
                    int origHeight = lv.Height;

                    //Remove the listview from its parent
                    if (e.origParent != null)
                    {
                        int idx = e.origParent.Controls.IndexOf(lv);
                        // The list view is taken off its parent while it is resized and scrolled,
                        // and added back at the end of this block. Add puts it at the end of the
                        // parent's controls; Element.Revert later restores its child index.
                        e.origParent.Controls.Remove(lv);
                    }
                    lv.Height = e.WantedSize.Height;


                    //Step 2. Calc last visible item
                    var lastVisibleItem = lv.GetItemAt(1, maxHeight - titleHeight - 15);
                    log.Debug("last visible lvi.text:" + lastVisibleItem.Text);
                    int lastVisibleIdx = lv.Items.IndexOf(lastVisibleItem);
                    log.Debug("last visible index:" + lastVisibleIdx);

                    int remainingItems = lv.Items.Count - (lastVisibleIdx + 1);
                    int j = 0;
                    while (remainingItems > 0)
                    {
                        j++;
                        // The j-th copy starts at index j times the block size, so every copy
                        // shows the same number of rows as the first page.
                        ListViewItem lastitem = lv.Items[j * (lastVisibleIdx + 1)];
                        // Copies share the same control. Only TopItem and WantedSize differ, and
                        // TopItem is applied when the copy is rendered.
                        Element copy = new Element();
                        copy.control = lv;
                        copy.copy = true;
                        copy.WantedSize = new Size(e.WantedSize.Width, e.WantedSize.Height);
                        copy.TopItem = lastitem;
                        printelements.Add(copy);
                        log.Debug("a copy was made with top item :" + lastitem.Text);

                        //Fix for bug in "TopItem", we need to fix the heigth of the listview
                        if ((remainingItems - (lastVisibleIdx + 1)) <= 0)
                        {
                            lv.TopItem = copy.TopItem;
                            if (copy.TopItem != lv.TopItem)
                            {
                                int origH = lv.Height;
                                while (copy.TopItem != lv.TopItem)
                                {
                                    lv.Height -= 2;
                                    lv.TopItem = copy.TopItem;
                                }
                                copy.WantedSize.Height = lv.Height;
                                // The list view gets back its page height so the other copies and
                                // the base element are not affected by the shrinking above.
                                lv.Height = origH;
                            }
                        }

                        remainingItems -= (lastVisibleIdx + 1);
                    }
                    //Restore listview 
                    if (e.origParent != null)
                    {
                        e.origParent.Controls.Add(lv);
                    }
                }
            }
            if (lv.Items.Count > 0)
            {
                // Scrolls back to the first item, so the base element, which is rendered without a
                // TopItem, shows the list from the top.
                lv.TopItem = lv.Items[0];
            }

            if (printelements.Count > 0)
            {
                log.DebugFormat("Modified listview, resulting in {0} print elements.", printelements.Count);
            }

            return printelements;
        }

        /// <summary>
        /// Prints all the elements the form contains
        /// </summary>
        private void InternalPrint()
        {
            // A null Title is not equal to "", so it still reserves 20 units even though PrintPage
            // then shows no title label.
            if (Title == "")
            {
                titleHeight = 0;
            }
            else
            {
                titleHeight = 20;
            }

            int maxWidth = CalcMaxWidth();
            int maxHeight = CalcMaxHeight();

            // This local list, which includes list view copies, shadows the field. Pagination uses
            // it, while taking controls off their parents and reverting use this.elements. Copies
            // share their control with an original element, so each control is handled only once.
            List<Element> elements = GeneratePrintElements(maxWidth, maxHeight);
            // Returns before the form is hidden or any control is moved, so there is nothing to
            // undo.
            if (elements.Count == 0)
            {
                log.Debug("Nothing to print, aborting!");
                return;
            }

            log.Debug("Total page height : " + maxHeight);
            log.Debug("Needed title height : " + titleHeight);
            log.Debug("Useable page height : " + (maxHeight - titleHeight));
            log.Debug("Useable page width : " + maxWidth);

            //Hide the parent form during printing
            HideParentForm();

            //Collect the different pages
            foreach (Element e in this.elements)
            {
                // Original controls that had a parent are taken off it, and their Dock and Anchor
                // are cleared. The Size, Top and Left set during pagination and rendering then
                // apply without the old layout rules.
                if (e.origParent != null)
                {
                    e.control.Parent.Controls.Remove(e.control);
                    e.control.Dock = DockStyle.None;
                    e.control.Anchor = AnchorStyles.None;
                }
            }
            List<Page> pages = new List<Page>();
            Page currentpage = null;
            int currenty = 0;

            for (int i = 0; i < elements.Count; i++)
            {
                Element e = elements[i];

                //Resize the controls to what they want to be
                e.control.Size = e.WantedSize;

                // A forced break starts a page whose free space begins below the title strip.
                if (e.onNewPage)
                {
                    currentpage = new Page();
                    currenty = titleHeight;
                    pages.Add(currentpage);
                }

                //Force to next page since we need more room

                if (e.control.Height > (maxHeight - titleHeight))
                {
                    // An element taller than the usable height gets a page of its own. A new page
                    // is started first if the current one is not empty, and another is opened
                    // afterwards if more elements follow. PrintPage later cuts the element to the
                    // height left on the page.
                    if (currentpage.Elements.Count > 0)
                    {
                        currentpage = new Page();
                        pages.Add(currentpage);
                        currenty = titleHeight;
                    }
                    currentpage.Elements.Add(e);
                    if (i + 1 < elements.Count)
                    {
                        currentpage = new Page();
                        pages.Add(currentpage);
                        currenty = titleHeight;
                    }
                }
                else
                {
                    // currenty already includes titleHeight, so it is compared with the full
                    // maxHeight. Example: with maxHeight 1106 and currenty 920, a 300-unit control
                    // needs 1220 and starts a new page.
                    if (currenty + e.control.Height > maxHeight)
                    {
                        currentpage = new Page();
                        pages.Add(currentpage);
                        currenty = titleHeight;
                    }
                    currentpage.Elements.Add(e);
                    currenty += e.control.Height;
                }
            }

            //Finally print the pages
            try
            {
                // Pages are numbered from 1, and the total count goes to PrintPage for the page
                // label.
                int currentpagenumber = 0;
                foreach (Page p in pages)
                {
                    currentpagenumber++;
                    PrintPage(p.Elements, currentpagenumber, pages.Count, maxWidth, maxHeight);
                }
            }
            finally
            {
                log.Debug("Done printing... putting controls back where they belong!");

                // The parent form is shown first, as Mono lays out a list view's column header only
                // when the list goes back onto a visible form.
                RestoreParentForm();
                // Only original elements are reverted, so each shared control gets its recorded
                // size, position, dock, anchor and parent back exactly once.
                for (int i = this.elements.Count - 1; i >= 0; i--)
                {
                    Element e = this.elements[i];
                    e.Revert();
                }
            }
        }

        /// <summary>
        /// Main print work, generates a pdf of the wanted page sizes and print one time for each page defined by the pages parameter
        /// </summary>
        /// <param name="pdffile"></param>
        /// <param name="open"></param>
        /// <param name="forcedWidth"></param>
        /// <param name="forcedHeight"></param>
        private void InternalPrintPDF(string pdffile, bool open, int? forcedWidth, int? forcedHeight)
        {
            // iTextSharp page sizes are in points. A4 is 595 by 842, and its rotated form is 842
            // by 595.
            Document doc = new Document();

            if (landscape)
                doc.SetPageSize(iTextSharp.text.PageSize.A4.Rotate());
            else
                doc.SetPageSize(iTextSharp.text.PageSize.A4);

            // The margins are left 10, right 10, top 30 and bottom 10. Portrait A4 gives a usable
            // height of 842-40=802 and width 595-20=575; landscape gives 555 by 822. The
            // PdfPageEvents header text is drawn inside the 30-point top margin.
            doc.SetMargins(10, 10, 30, 10);

            int maxHeight = Convert.ToInt32(Math.Floor(doc.PageSize.Height - doc.BottomMargin - doc.TopMargin));
            int maxWidth = Convert.ToInt32(Math.Floor(doc.PageSize.Width - doc.RightMargin - doc.LeftMargin));

            if (forcedWidth != null)
            {
                maxWidth = forcedWidth.Value;
            }

            if (forcedHeight != null)
            {
                maxHeight = forcedHeight.Value;
            }

            // Both sides are swapped only when the page size was not already rotated for
            // landscape.
            if (landscape && doc.PageSize.Width < doc.PageSize.Height)
            {
                int t = maxWidth;
                maxWidth = maxHeight;
                maxHeight = t;
            }

            // The note counter restarts so headings are numbered from 1 in each PDF. The notes
            // text collected by an earlier run is cleared so it is not repeated.
            textBoxSplit = 0;
            foreach (Element el in this.elements)
            {
                el.normalText.Clear();
            }

            List<Element> elements = GeneratePrintElements(maxWidth, maxHeight);
            if (elements.Count == 0)
            {
                log.Debug("Nothing to print, aborting!");
                return;
            }

            log.Debug("Page height : " + maxHeight);
            log.Debug("Page width : " + maxWidth);

            //Hide the parent form during printing
            HideParentForm();

            //Collect the different pages
            foreach (Element e in this.elements)
            {
                if (e.origParent != null)
                {
                    e.control.Parent.Controls.Remove(e.control);
                    e.control.Dock = DockStyle.None;
                    e.control.Anchor = AnchorStyles.None;
                }
            }
            // Heights start at 0 here, unlike the printer path, because headers are drawn in the
            // PDF margin and not inside the usable height.
            List<Page> pages = new List<Page>();
            Page currentpage = null;
            int currenty = 0;


            for (int i = 0; i < elements.Count; i++)
            {
                Element e = elements[i];

                //Resize the controls to what they want to be
                e.control.Size = e.WantedSize;

                if (e.onNewPage)
                {
                    currentpage = new Page();
                    currenty = 0;
                    pages.Add(currentpage);
                }

                //Should the control be split into two or more parts on different pages
                HandleBigTextBox(e, pages, currentpage, currenty, maxHeight, maxWidth);

                // The height is read after HandleBigTextBox, which may have shortened the
                // element's control and updated its WantedSize.
                int height = e.control.Height;


                //Force to next page since we need more room
                if (height > maxHeight)
                {
                    // Same rule as the printer path: a tall element goes on its own page. In
                    // GeneratePDF it is then cut to the full maxHeight.
                    if (currentpage.Elements.Count > 0)
                    {
                        currentpage = new Page();
                        pages.Add(currentpage);
                        currenty = 0;
                    }
                    currentpage.Elements.Add(e);
                    currenty += height;
                    if (i + 1 < elements.Count)
                    {
                        currentpage = new Page();
                        pages.Add(currentpage);
                        currenty = 0;
                    }
                }
                else
                {
                    // Example with maxHeight 802: at currenty 600, a 250-point control would reach
                    // 850, so it starts a new page.
                    if (currenty + height > maxHeight)
                    {
                        currentpage = new Page();
                        pages.Add(currentpage);
                        currenty = 0;
                    }
                    currentpage.Elements.Add(e);
                    currenty += height;
                }
            }

            //Finally kick off the pdf generation
            try
            {
                // GeneratePDF writes the file and opens it. The finally block reverts the elements
                // first, then the shortened text boxes' text and ancestor heights, and shows the
                // parent form last.
                GeneratePDF(doc, maxWidth, maxHeight, pages, pdffile);
            }
            finally
            {
                log.Debug("Done generating pdf...");
                log.Debug("Putting controls back where they belong!");

                for (int i = this.elements.Count - 1; i >= 0; i--)
                {
                    Element e = this.elements[i];
                    e.Revert();
                }

                log.Debug("Reverting big text");
                foreach (OriginalTextBox otb in modifiedTextBoxes)
                {
                    otb.Revert();
                }

                RestoreParentForm();
            }


        }
        #endregion

        #region Form - Parent forms visiblity handling
        private void HideParentForm()
        {
            if (parentForm != null)
            {
                // Hides the form for the whole time its controls are taken off it and rendered.
                parentForm.Visible = false;
            }
        }
        private void RestoreParentForm()
        {
            if (parentForm != null)
            {
                // Shows the form again and gives it focus. With no recorded parentForm, nothing
                // happens.
                parentForm.Visible = true;
                parentForm.BringToFront();
                parentForm.Activate();
                parentForm.Focus();
            }
        }
        #endregion

        #region Handling of "Big" objects
        private int textBoxSplit = 0;
        /// <summary>
        /// Collects every control nested in the element through Tools.FindControlRecursive. It
        /// looks for a PrireRel text box taller than the room left on the page and also taller than
        /// a full page. The first such box has its text moved into the element's notes text under a
        /// numbered heading and its content replaced by a numbered reference, and it is shrunk to
        /// 25 units. The element is shrunk to fit its lowest remaining child. A box that only
        /// overflows the remaining room is left as it is, so pagination moves the element to a new
        /// page.
        /// </summary>
        private void HandleBigTextBox(Element e, List<Page> pages, Page currentPage, int y, int maxHeight, int maxWidth)
        {
            // Example: with maxHeight 802 and the page already filled to 500, remainHeight is 302.
            int remainHeight = maxHeight - y;
            List<Control> controlsInControl = new List<Control>();
            Tools.FindControlRecursive(e.control, controlsInControl);



            foreach (Control c in controlsInControl)
            {
                if (typeof(PrireRel.Controls.TextBox).IsAssignableFrom(c.GetType()))
                {
                    if (c.Height > remainHeight)
                    {
                        //Split into multiple textboxes as they can not fit into a single page
                        if (c.Height > maxHeight)
                        {
                            // The counter runs across the whole PDF, so headings and references
                            // are numbered 1, 2, 3 in the order the elements are paginated.
                            textBoxSplit++;
                            StringBuilder sb = new StringBuilder();
                            sb.AppendLine("Notat " + textBoxSplit + ":");
                            sb.Append(c.Text);
                            e.normalText.Add(sb.ToString());

                            PrireRel.Controls.TextBox tb = (PrireRel.Controls.TextBox)c;
                            // The text and height are saved before any change so that
                            // InternalPrintPDF's finally block can restore them.
                            var otb = new OriginalTextBox(tb);
                            modifiedTextBoxes.Add(otb);
                            tb.Text = "Se notat " + textBoxSplit;
                            int height = 25;
                            tb.Height = height;
                            // Finds the lowest bottom edge among the box and its siblings in the
                            // box's parent, and adds 5 for the element's new height. Example: a
                            // box at top 100 shrunk to 25 ends at 125; a sibling ending at 180
                            // gives 185.
                            int maxbottom = tb.Bottom;
                            int realbottom = maxbottom;
                            
                            foreach (Control cp in tb.Parent.Controls)
                            {
                                if (cp.Bottom > realbottom)
                                {
                                    realbottom = cp.Bottom;
                                }
                            }
                            int totalnewheight = realbottom + 5;
                            e.control.Height = totalnewheight;

                            // If the element did not take the new height, the grandparent's height
                            // and the fourth ancestor's height are saved, the grandparent is
                            // resized, and the element is resized again. An exception here, for
                            // example from a missing ancestor, is only logged, and the sizes stay
                            // as they are.
                            if (EnableParentResizeWorkaround && e.control.Height != totalnewheight)
                            {
                                // Workaround
                                log.Debug("Setting new small size on textbox because content is printed elsewhere, did not work, we will have to use a workaround.");
                                try
                                {
                                    // parentParentOrigHeight is set only on this path, so
                                    // OriginalTextBox.Revert restores ancestor heights only when
                                    // this workaround ran.
                                    otb.parentParentOrigHeight = c.Parent.Parent.Height;
                                    var doc = c.Parent.Parent.Parent.Parent;                                    
                                    otb.parentParentParentParentOrigHeight = doc.Height;

                                    c.Parent.Parent.Height = totalnewheight;
                                    e.control.Height = totalnewheight;
                                }
                                catch (Exception ex)
                                {
                                    log.Warn("Fix/workaround for TP bug 24072 resulted in an error.", ex);
                                    log.Warn("Original height of textbox : " + otb.origHeight);
                                    log.Warn("New wanted height of textbox : " + totalnewheight);
                                    log.Warn("Actually new height of textbox : " + e.control.Height);
                                }

                            }


                            // Pagination and GeneratePDF both resize the control to WantedSize, so
                            // it has to take the shortened size or the old height would come back.
                            e.WantedSize = e.control.Size;
                            // Only one text box is split for each element.
                            break;
                        }
                    }
                }
            }
        }
        #endregion

        #region Printing to Pdf
        private void GeneratePDFOLD(Document doc, int maxWidth, int maxHeight, List<Page> pages, string pdffile)
        {
            PdfWriter writer;
            iTextSharp.text.Font f = iTextSharp.text.FontFactory.GetFont("Verdana", 8);

            System.Drawing.Font sf = new PrireRel.Controls.TextBox().Font;
            try
            {
                if (pdffile == null)
                    pdffile = FileHelper.CreateUniqueTempFile("pdf");

                try
                {
                    writer = PdfWriter.GetInstance(doc, new FileStream(pdffile, FileMode.Create));
                }
                catch
                {
                    throw new ApplicationException("Unable to create pdf file at : " + pdffile);
                }
                {
                    writer.PageEvent = new PdfPageEvents(this.Title);
                    doc.Open();

                    #region Add metadata to the document
                    if(!String.IsNullOrEmpty(Title))
                    {
                        doc.AddTitle(Title);
                        doc.AddSubject(Title);
                    }
                    doc.AddCreationDate();
                    doc.AddProducer();
                    doc.AddCreator(Product.Name.ToString());
                    doc.AddAuthor(Statics.CurrentUser.UserName);
                    #endregion

                    int count = pages.Count;
                    int pagecount = 0; //Needed to Not have an empty page at the begining of the pdf
                    Form nform = new Form();
                    nform.Top = -9999;
                    nform.Left = -9999;
                    nform.SizeGripStyle = SizeGripStyle.Hide;
                    nform.WindowState = FormWindowState.Normal;
                    nform.FormBorderStyle = FormBorderStyle.None;
                    nform.BackColor = System.Drawing.Color.White;
                    nform.ShowInTaskbar = false;
                    nform.StartPosition = FormStartPosition.Manual;

                    foreach (Page page in pages)
                    {
                        if (pagecount > 0)
                        {
                            doc.NewPage();
                        }
                        List<Element> elements = page.Elements;

                        pagecount++;

                        nform.Controls.Clear();
                        nform.Width = maxWidth;
                        nform.Height = maxHeight;
                        nform.MaximumSize = new System.Drawing.Size(maxWidth, maxHeight);
                        nform.Show();

                        MoveWindow(nform.Handle, nform.Left - maxWidth, nform.Top - maxHeight, maxWidth, maxHeight, true);

                        nform.Refresh();

                        int y = 0;

                        //ADD CONTROLS TO THE FORM
                        foreach (Element element in elements)
                        {

                            Control c = element.control;
                            element.control.Size = element.WantedSize;
                            if (c.Width > nform.Width)
                            {
                                c.Width = nform.Width;
                                log.Warn("Control " + c.Name + " are to wide and will be resized!");
                            }
                            if (c.Height > (maxHeight - y))
                            {
                                c.Height = (maxHeight - y);
                                log.Warn("Control " + c.Name + " are to high and will be resized");
                            }

                            c.Top = y;
                            c.Anchor = AnchorStyles.Top | AnchorStyles.Left;
                            c.Left = 0;
                            nform.Controls.Add(c);

                            if (element.copy)
                            {
                                ListView l = (ListView)element.control;
                                l.TopItem = element.TopItem;
                            }

                            y += c.Height;

                            if (element.normalText.Count > 0)
                            {
                                //Print What we got so far
                                if (y > 0)
                                {
                                    nform.Height = y + 10;
                                    AddFormToDocAsPicture(doc, nform);

                                }

                                foreach (string s in element.normalText)
                                {
                                    doc.Add(new Paragraph(s, f));
                                }

                                //Add it as normal text and start a new picture

                                nform.Controls.Clear();
                                y = 0;
                            }

                        }

                        if (nform.Controls.Count > 0)
                        {
                            AddFormToDocAsPicture(doc, nform);
                            nform.Controls.Clear();
                        }

                    }
                    nform.Close();
                    doc.Close();

                    if (File.Exists(pdffile))
                        Process.Start(pdffile);
                }


            }
            finally
            {
                if (sf != null) sf.Dispose();
            }
        }

        /// <summary>
        /// Opens a PdfWriter on the target file, with a null name replaced by a temporary file. A
        /// failure to create the file is rethrown as an ApplicationException naming the path. After
        /// adding metadata, it captures each element on its own from an off-screen borderless form
        /// and adds it as one image. Any notes text follows as Verdana 8 paragraphs. Page objects
        /// only decide where a new PDF page is forced. Finally the document is closed and the file
        /// is opened with Process.Start.
        /// </summary>
        private void GeneratePDF(Document doc, int maxWidth, int maxHeight, List<Page> pages, string pdffile)
        {
            PdfWriter writer;
            iTextSharp.text.Font f = iTextSharp.text.FontFactory.GetFont("Verdana", 8);
            System.Drawing.Font sf = new PrireRel.Controls.TextBox().Font;

            try
            {
                if (pdffile == null)
                    pdffile = FileHelper.CreateUniqueTempFile("pdf");

                try
                {
                    writer = PdfWriter.GetInstance(doc, new FileStream(pdffile, FileMode.Create));
                }
                catch
                {
                    throw new ApplicationException("Unable to create pdf file at : " + pdffile);
                }
                {
                    // The page event draws the title and page numbers on every page; see
                    // PdfPageEvents.
                    writer.PageEvent = new PdfPageEvents(this.Title);
                    doc.Open();

                    #region Add metadata to the document

                    if (!String.IsNullOrEmpty(Title))
                    {
                        doc.AddTitle(Title);
                        doc.AddSubject(Title);
                    }

                    doc.AddCreationDate();
                    doc.AddProducer();
                    // Metadata also names the product and the current user as creator and author,
                    // and the title is added only when it is set.
                    doc.AddCreator(Product.Name.ToString());
                    doc.AddAuthor(Statics.CurrentUser.UserName);
                    #endregion

                    //Prepare a new printingbox form used to create screenshots of the printable content.
                    Form printingbox = new Form();
                    printingbox.Top = -9999;
                    printingbox.Left = -9999;
                    printingbox.SizeGripStyle = SizeGripStyle.Hide;
                    printingbox.WindowState = FormWindowState.Normal;
                    printingbox.FormBorderStyle = FormBorderStyle.None;
                    printingbox.BackColor = System.Drawing.Color.White;
                    printingbox.ShowInTaskbar = false;
                    printingbox.StartPosition = FormStartPosition.Manual;

                    foreach (Page page in pages)
                    {
                        // Compares by reference with the first page, so every page except the
                        // first starts a new PDF page and the file does not begin with a blank
                        // one.
                        if (page != pages[0])
                        {
                            doc.NewPage();
                        }

                        List<Element> pageElements = page.Elements;

                        foreach (Element element in pageElements)
                        {
                            //resizes the box and containing contents to keep them inside the bounds
                            printingbox.Controls.Clear();
                            // For each element the form goes back to the full usable size and is
                            // shown, before its height is cut to fit the control.
                            printingbox.Width = maxWidth;
                            printingbox.Height = maxHeight;
                            printingbox.MaximumSize = new System.Drawing.Size(maxWidth, maxHeight);
                            printingbox.Show();
                            // Moves the shown form a further width and height up and to the left,
                            // off the visible screen. With maxWidth 575 its x becomes
                            // -9999-575=-10574.
                            MoveWindow(printingbox.Handle, printingbox.Left - maxWidth, printingbox.Top - maxHeight, maxWidth, maxHeight, true);
                            printingbox.Refresh();

                            Control c = element.control;

                            element.control.Size = element.WantedSize;
                            if (c.Width > printingbox.Width)
                            {
                                c.Width = printingbox.Width;
                                log.Warn("Control " + c.Name + " are to wide and will be resized!");
                            }
                            // Each element is its own image, so the limit is the full usable
                            // height, not the room left on the page.
                            if (c.Height > maxHeight)
                            {
                                c.Height = maxHeight;
                                log.Warn("Control " + c.Name + " are to high and will be resized");
                            }
                            c.Top = 0;
                            // Saves the anchor this control has now and restores it after the
                            // capture. For detached controls that is the None set while preparing.
                            var orgAnchoring = c.Anchor;
                            c.Anchor = AnchorStyles.Top | AnchorStyles.Left;
                            c.Left = 0;
                            printingbox.Controls.Add(c);

                            //height adjusted to control height
                            printingbox.Height = c.Height + 2;

                            // A copy scrolls the shared list view to its own top item after it is
                            // on the form and before the capture.
                            if (element.copy)
                            {
                                ListView l = (ListView)element.control;
                                l.TopItem = element.TopItem;
                            }

                            //Take a screenshot
                            AddFormToDocAsPicture(doc, printingbox);

                            //clean up, restore original control parent etc
                            printingbox.Controls.Remove(c);
                            c.Anchor = orgAnchoring;

                            //Add any text as normal text
                            if (element.normalText.Count > 0)
                            {
                                foreach (string s in element.normalText)
                                {
                                    doc.Add(new Paragraph(s, f));
                                }

                                //Clean up
                                printingbox.Controls.Clear();
                            }

                        }
                    }
                    printingbox.Close();
                    // Closing the document calls PdfPageEvents.OnCloseDocument, which writes the
                    // final page count into the shared template.
                    doc.Close();

                    // Opens the finished file with the program the system has for PDFs.
                    if (File.Exists(pdffile))
                        Process.Start(pdffile);
                }
            }
            finally
            {
                // Frees the font of the temporary text box created at the start.
                if (sf != null) sf.Dispose();
            }
        }

        private void AddFormToDocAsPicture(Document doc, Form f)
        {
            // Draws the whole form, borders included, into a bitmap of its size. It is saved as
            // BMP in memory and turned into an iTextSharp image.
            Bitmap bmp = new Bitmap(f.Width, f.Height);
            f.DrawToBitmap(bmp, new System.Drawing.Rectangle(0, 0, f.Width, f.Height));
            System.IO.MemoryStream bmpStream = new System.IO.MemoryStream();
            bmp.Save(bmpStream, System.Drawing.Imaging.ImageFormat.Bmp);
            iTextSharp.text.Image img = iTextSharp.text.Image.GetInstance(bmpStream.ToArray());
            float pageheight = doc.PageSize.Height - doc.TopMargin - doc.BottomMargin;
            float pagewidth = doc.PageSize.Width - doc.LeftMargin - doc.RightMargin;
            // The image is only scaled down, keeping its aspect ratio, never up. Example: a 900 by
            // 400 image on a 575 by 802 area becomes about 575 by 256.
            if (img.Width > pagewidth || img.Height > pageheight)
            {
                img.ScaleToFit(pagewidth, pageheight);
            }
            doc.Add(img);
        }


        #endregion

        #region Actual printing


        private byte[] BmpToBytes_Unsafe(Bitmap bmp)
        {
            System.Drawing.Imaging.BitmapData bmpdata = bmp.LockBits(new System.Drawing.Rectangle(new Point(0, 0), bmp.Size), System.Drawing.Imaging.ImageLockMode.ReadOnly, System.Drawing.Imaging.PixelFormat.Format24bppRgb);
            int numbytes = bmpdata.Stride * bmp.Height;
            byte[] bytedata = new byte[numbytes];

            Marshal.Copy(bmpdata.Scan0, bytedata, 0, numbytes);

            bmp.UnlockBits(bmpdata);

            return bytedata;
        }

        private void PrintPage(List<Element> pageElements, int currentpage, int totalpages, int maxWidth, int maxHeight)
        {
            // Builds a borderless off-screen form the size of the usable page for one printed
            // page. The title label takes the left half of the top strip and the page label the
            // right half, and the elements are stacked below. Each page is its own PrintForm.Print
            // call.
            Form f = new Form();
            f.Width = maxWidth;
            f.Height = maxHeight;
            f.SizeGripStyle = SizeGripStyle.Hide;
            f.WindowState = FormWindowState.Normal;
            f.FormBorderStyle = FormBorderStyle.None;
            f.BackColor = System.Drawing.Color.White;
            f.ShowInTaskbar = false;
            f.StartPosition = FormStartPosition.Manual;
            f.Top = -9999;
            f.Left = -9999;
            f.Controls.Clear();



            // The title label is left out for a null or empty title. The page label is still
            // added, but with an empty Title, titleHeight is 0 and that label has zero height.
            if (Title != null && Title != "")
            {
                PrireRel.Controls.Label lbl = new PrireRel.Controls.Label();
                lbl.Top = 0;
                lbl.Left = 0;
                lbl.Width = maxWidth / 2;
                lbl.Height = titleHeight;
                lbl.Text = Title;
                lbl.TextAlign = ContentAlignment.TopLeft;
                f.Controls.Add(lbl);
            }

            PrireRel.Controls.Label lblPage = new PrireRel.Controls.Label();
            // The label holds the current page number and the total, for example 2 and 5.
            string text = "Side " + currentpage + " af " + totalpages;

            lblPage.Top = 0;
            lblPage.Left = maxWidth / 2;
            lblPage.Width = maxWidth / 2;
            lblPage.Height = titleHeight;
            lblPage.Text = text;
            lblPage.TextAlign = ContentAlignment.TopRight;
            f.Controls.Add(lblPage);




            int y = titleHeight;

            //ADD CONTROLS TO THE FORM
            foreach (Element e in pageElements)
            {

                Control c = e.control;
                e.control.Size = e.WantedSize;
                if (c.Width > maxWidth)
                {
                    c.Width = maxWidth;
                    log.Warn("Control " + c.Name + " are to wide and will be resized!");
                }
                // Cuts the control to the room left below y. Example: with maxHeight 1106 and y
                // 20, a 1200-unit control becomes 1086.
                if (c.Height > (maxHeight - y))
                {
                    c.Height = (maxHeight - y);
                    log.Warn("Control " + c.Name + " are to high and will be resized");
                }

                c.Top = y;
                c.Left = 0;
                f.Controls.Add(c);

                // For a list view copy, TopItem is set after the list is on the form, so the
                // printed page starts at that copy's first item.
                if (e.copy)
                {
                    ListView l = (ListView)e.control;
                    l.TopItem = e.TopItem;
                    l.TopItem = e.TopItem;
                }
                y += c.Height;
            }




            // The form is shown and refreshed before printing so the controls are drawn when
            // PrintForm captures the window.
            f.Show();
            f.Refresh();

            //Print it out

            if (Title != null && Title != "")
                pf.DocumentName = Title + " (Side " + currentpage + " af " + totalpages + ")";
            else
                pf.DocumentName = "Untitled (Side " + currentpage + " af " + totalpages + ")";

            if (preview)
            {
                pf.PrintAction = PrintAction.PrintToPreview;
            }
            else
            {
                pf.PrintAction = PrintAction.PrintToPrinter;
            }
            // Prints the whole window, including the label strip.
            pf.Print(f, PrintForm.PrintOption.FullWindow);

            //Clean up
            f.Hide();
            // Removes the element controls from this form so Revert can add them back to their
            // original parents.
            f.Controls.Clear();
        }
        public void Dispose()
        {
            // Only clears the element list. The PrintForm and the saved text boxes are left as
            // they are.
            elements.Clear();
        }
        #endregion
        #endregion


        #region PrivateClasses
        /// <summary>
        /// The elements placed on one output page. In the PDF, each of them is still a separate
        /// image.
        /// </summary>
        private class Page
        {
            public List<Element> Elements = new List<Element>();
            public bool Landscape = false; //Some controls need to print Landscape, others portrait
        }
        /// <summary>
        /// Wraps one control to be printed. For an original control it also holds the layout
        /// recorded when it was added. Copies made by HandleListView use the parameterless
        /// constructor, have no origParent, and are never reverted themselves.
        /// </summary>
        private class Element
        {
            public Control control;
            /// <summary>
            /// The size the control is given just before it is paginated and rendered.
            /// HandleListView and HandleBigTextBox may change it.
            /// </summary>
            public Size WantedSize;
            public Control origParent;
            public int origIndex;
            public DockStyle origDock;
            public AnchorStyles origAnchor;
            public int origWidth;
            public int origHeight;
            public int origTop;
            public int origLeft;

            public ListViewItem TopItem; //Used for BigListview Printing, set the visible Item 
            /// <summary>
            /// Paragraphs added to the PDF straight after this element's image. HandleBigTextBox
            /// fills them, and InternalPrintPDF clears them at the start of each run.
            /// </summary>
            public List<string> normalText = new List<string>();

            /// <summary>
            /// Set when the element takes a pending page break, which makes both page loops start a
            /// new page for it.
            /// </summary>
            public bool onNewPage = false;

            /// <summary>
            /// Marks a list view copy. The renderers then apply TopItem after adding the control.
            /// </summary>
            public bool copy = false;


            public Element()
            {

            }
            public Element(Control c)
            {
                this.control = c;
                this.origParent = c.Parent;
                // The child index within the parent, which Revert restores. It is 0 when the
                // control had no parent.
                this.origIndex = c.Parent != null ? c.Parent.Controls.GetChildIndex(c) : 0;
                this.origDock = c.Dock;
                this.origAnchor = c.Anchor;

                this.origWidth = c.Width;
                this.origHeight = c.Height;
                this.origLeft = c.Left;
                this.origTop = c.Top;
            }
            public void Revert()
            {
                // Dock and Anchor are restored before size and position, so the recorded values
                // are written last.
                control.Dock = this.origDock;
                control.Anchor = this.origAnchor;

                control.Width = origWidth;
                control.Height = origHeight;
                control.Top = origTop;
                control.Left = origLeft;

                // A control with no parent at add time, such as a label from AddText, is not put
                // back anywhere. The control goes back to its place among its siblings, which decides
                // the order in which docked controls take their room.
                if (origParent != null)
                {
                    origParent.Controls.Add(control);
                    origParent.Controls.SetChildIndex(control, origIndex);
                }
            }
        }

        /// <summary>
        /// Records a text box's text and height before HandleBigTextBox changes them. When the
        /// workaround ran, it also records its ancestors' heights.
        /// </summary>
        private class OriginalTextBox
        {
            TextBox textBox;
            string origText;

            public int origHeight;

            public int? parentParentOrigHeight;
            /// <summary>
            /// Height of the box's fourth ancestor. It is valid only when parentParentOrigHeight
            /// has a value.
            /// </summary>
            public int parentParentParentParentOrigHeight;
            
            public OriginalTextBox(TextBox textBox)
            {
                this.textBox= textBox;
                this.origText = textBox.Text;
                this.origHeight = textBox.Height;
            }

            /// <summary>
            /// The text is always restored. Heights are restored only when
            /// EnableParentResizeWorkaround is set: first the grandparent and fourth ancestor, if
            /// saved, with errors logged, and then the box itself.
            /// </summary>
            public void Revert()
            {
                this.textBox.Text = this.origText;
                if (EnableParentResizeWorkaround)
                {
                    if (parentParentOrigHeight != null)
                    {
                        try
                        {
                            textBox.Parent.Parent.Height = parentParentOrigHeight.Value;

                            textBox.Parent.Parent.Parent.Parent.Height = parentParentParentParentOrigHeight;
                        }
                        catch (Exception ex)
                        {
                            log.Warn("Error restoring parent size of modified textbox..", ex);
                        }

                    }
                    textBox.Height = this.origHeight;
                }
            }
        }
        #endregion

        /// <summary>
        /// Writes the header on every PDF page: the title on the left and the page label on the
        /// right. The label is followed by a template that is filled with the total page count only
        /// when the document closes.
        /// </summary>
        internal class PdfPageEvents : IPdfPageEvent
        {
            private PdfContentByte _content;
            private string title;
            //We will create a template object that has the width and height of the total number of pages in the doc.
            protected PdfTemplate total;

            private BaseFont _baseFont = null;

            public PdfPageEvents(string title)
            {
                this.title = title;
            }


            public void OnOpenDocument(PdfWriter writer, Document document)
            {
                // Uses the built-in Helvetica with CP1252 encoding and no embedding. The same font
                // draws both headers and the total.
                _baseFont = BaseFont.CreateFont(BaseFont.HELVETICA, BaseFont.CP1252, BaseFont.NOT_EMBEDDED);
                _content = writer.DirectContent;
                // One template is shared by every page, so all pages show the same total once it
                // is written at close.
                total = writer.DirectContent.CreateTemplate(100, 100);
                total.BoundingBox = new iTextSharp.text.Rectangle(-20, -20, 100, 100);
            }

            public void OnStartPage(PdfWriter writer, Document document)
            {
                // No need to do anything
            }

            public void OnEndPage(PdfWriter writer, Document document)
            {
                //Prepare the header text
                string header = "";
                if (!String.IsNullOrEmpty(title))
                {
                    header = this.title;
                }

                _content.BeginText();
                _content.SetFontAndSize(_baseFont, 8);
                // Starts 10 points in from the left page edge and 20 below the top. On A4 portrait
                // that is y 822, inside the 30-point top margin above the content top at 812.
                _content.SetTextMatrix(GetLeftTextPosition(header, writer) + 10, writer.PageSize.Height - 20);
                _content.ShowText(header);
                _content.EndText();

                //Prepare the page number text

                string footer = String.Format(@"Side {0} af ", writer.PageNumber);

                _content.BeginText();
                _content.SetFontAndSize(_baseFont, 8);
                // Ends the label 20 points before the right edge. On A4 portrait, width 595, the
                // label ends at x 575.
                _content.SetTextMatrix(GetRightTextPosition(footer, writer) - 20, writer.PageSize.Height - 20);
                _content.ShowText(footer);
                _content.EndText();

                // The document's right edge minus 10 and top plus 10 give 575 and 822 on A4
                // portrait. The total therefore starts where the page label ends, on the same
                // baseline.
                _content.AddTemplate(total, document.Right - 10, document.Top + 10);

            }

            public void OnCloseDocument(PdfWriter writer, Document document)

            {
                total.BeginText();
                total.SetFontAndSize(_baseFont, 8);
                total.SetTextMatrix(0, 0);
                // Writes the writer's page number minus one, so a value of 4 at close shows 3.
                int number = writer.PageNumber - 1;
                total.ShowText(Convert.ToString(number));
                total.EndText();
            }

            public void OnParagraph(PdfWriter writer, Document document, float paragraphPosition)
            {
            }

            public void OnParagraphEnd(PdfWriter writer, Document document, float paragraphPosition)
            {
            }

            public void OnChapter(PdfWriter writer, Document document, float paragraphPosition, Paragraph title)
            {
            }

            public void OnChapterEnd(PdfWriter writer, Document document, float paragraphPosition)
            {
            }

            public void OnSection(PdfWriter writer, Document document, float paragraphPosition, int depth,
                Paragraph title)
            {
            }

            public void OnSectionEnd(PdfWriter writer, Document document, float paragraphPosition)
            {
            }

            public void OnGenericTag(PdfWriter writer, Document document, iTextSharp.text.Rectangle rect, string text)
            {
            }

            public void OnGenericTag(PdfWriter writer, Document document, System.Drawing.Rectangle rect, string text)
            {
            }

            private float GetLeftTextPosition(string text, PdfWriter writer)

            {
                // The text is not used; the left edge of the page is returned, which is 0 for the
                // iTextSharp A4 sizes.
                return writer.PageSize.Left;
            }

            private float GetCenterTextPosition(string text, PdfWriter writer)
            {
                return writer.PageSize.Width / 2f - _baseFont.GetWidthPoint(text, 8) / 2;
            }

            private float GetRightTextPosition(string text, PdfWriter writer)
            {
                // Right-aligns text of the given width at font size 8 against the page's full
                // width. The caller then moves it further left.
                return writer.PageSize.Width - _baseFont.GetWidthPoint(text, 8);
            }
        }
    }
}
