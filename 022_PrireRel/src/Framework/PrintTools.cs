/*
 * Turns forms, journals and XSLT output into HTML pages and sends them to the system's printing.
 * PrintHtmlHeader opens each page with the style sheet inlined. Forms are written by
 * PrintDynamicSchema, which sorts controls by vertical position and writes each one by its kind;
 * PrintHtmlFooter then closes the page and prints it. Journal and XSLT pages are closed here
 * instead. Every page goes through WriteHtml to a new temp file and then through PrintFile, which
 * uses lp on Unix and macOS and the shell's print verbs elsewhere.
 */
using System;
using System.Collections;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Text;
using System.Windows.Forms;
using System.Xml;
using System.Xml.Xsl;
using PrireRel.Controls.Interfaces;

namespace PrireRel.Framework
{
    /// <summary>
    /// Prints forms, journals, XSLT print-outs, dynamic schemas and PDF files. Everything but the PDF
    /// is written as an HTML page with the style sheet inlined, and the file is handed to the print
    /// queue (lp where there is one, the page laid out as text by lynx; the shell's print verb on Windows).
    /// </summary>
    public class PrintTools
    {
        /// <summary>
        /// Used by PrintFile to record each file sent to print.
        /// </summary>
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        public static void PrintForm(Form form, string styleSheetFileName)
        {
            // The form's caption becomes the page title; an empty caption gives no heading.
            PrintForm(form, styleSheetFileName, form.Text);
        }

        public static void PrintForm(Form form, string styleSheetFileName, string title)
        {
            // The page is opened, filled with the form's controls, and closed; PrintHtmlFooter
            // also prints it, so nothing is left to do after this call.
            StringBuilder html = PrintDynamicSchema.PrintHtmlHeader(styleSheetFileName);
            if (!string.IsNullOrEmpty(title))
            {
                html.Append("<h2>" + WebUtility.HtmlEncode(title) + "</h2>");
            }
            PrintDynamicSchema.PrintControls(form.Controls, html);
            PrintDynamicSchema.PrintHtmlFooter(html, null, null);
        }

        /// <summary>
        /// The header and footer repeat on every page. The body is placed in the table's only cell;
        /// the caller closes that cell and the table body.
        /// </summary>
        public static void PrintJournal(string html, string styleSheetFileName, string header, string footer, bool horizontalPrint)
        {
            StringBuilder sb = PrintDynamicSchema.PrintHtmlHeader(styleSheetFileName);
            // The tfoot is written before the tbody, the order HTML 4 table markup requires.
            sb.Append("<table class='journalPage'>");
            sb.Append("<thead><tr><td class='journalHeader'>" + WebUtility.HtmlEncode(header) + "</td></tr></thead>");
            sb.Append("<tfoot><tr><td class='journalFooter'>" + WebUtility.HtmlEncode(footer) + "</td></tr></tfoot>");
            sb.Append("<tbody><tr><td>");
            // The body is appended as markup, not encoded, unlike the header and footer texts.
            sb.Append(html);
            sb.Append("</table>");
            sb.Append("</body></html>");
            // No printer is named, so the default printer is used.
            PrintFile(WriteHtml(sb), null, horizontalPrint);
        }

        public static string TransformXmlToHtml(string xml, string xsltFileName)
        {
            // The XSLT file is loaded and compiled again on every call.
            XslCompiledTransform transform = new XslCompiledTransform();
            transform.Load(xsltFileName);
            using (XmlReader reader = XmlReader.Create(new StringReader(xml)))
            using (StringWriter writer = new StringWriter())
            {
                // No argument list is passed, so any xsl:param keeps its default value.
                transform.Transform(reader, null, writer);
                return writer.ToString();
            }
        }

        public static void PrintXslt(string xml, string xsltFileName, string styleSheetFileName, bool horizontalPrint)
        {
            StringBuilder sb = PrintDynamicSchema.PrintHtmlHeader(styleSheetFileName);
            sb.Append(TransformXmlToHtml(xml, xsltFileName));
            sb.Append("</body></html>");
            PrintFile(WriteHtml(sb), null, horizontalPrint);
        }

        /// <summary>
        /// Sends a PDF file to the printer, or to the default printer when none is named.
        /// </summary>
        public static void PrintPdf(string file, string printer)
        {
            // Always portrait. On Unix a .pdf goes to lp directly, because only .html files pass
            // through lynx.
            PrintFile(file, printer, false);
        }

        public static StringBuilder PrintHtmlHeader(string styleSheetFileName)
        {
            return PrintDynamicSchema.PrintHtmlHeader(styleSheetFileName);
        }

        public static void PrintControls(Control.ControlCollection controls, StringBuilder sb)
        {
            PrintDynamicSchema.PrintControls(controls, sb);
        }

        public static void PrintHtmlFooter(StringBuilder sb)
        {
            // Prints on the default printer with no footer text.
            PrintDynamicSchema.PrintHtmlFooter(sb, null, null);
        }

        public static void GenerateHtml(Control control, StringBuilder sb)
        {
            PrintDynamicSchema.GenerateHtml(control, sb);
        }

        private static string WriteHtml(StringBuilder sb)
        {
            // A new GUID for each page keeps prints that run at the same time from writing to one
            // file.
            string file = Path.Combine(Path.GetTempPath(), "print_" + Guid.NewGuid().ToString("N") + ".html");
            // Written as UTF-8 to match the charset declared in the meta tag from PrintHtmlHeader.
            File.WriteAllText(file, sb.ToString(), Encoding.UTF8);
            return file;
        }

        private static void PrintFile(string file, string printer, bool landscape)
        {
            log.Debug("Printing " + file + (printer != null ? " on " + printer : ""));
            ProcessStartInfo psi;
            if (Environment.OSVersion.Platform == PlatformID.Unix || Environment.OSVersion.Platform == PlatformID.MacOSX)
            {
                string args = "";
                if (file.EndsWith(".html"))
                {
                    // lp prints a page's markup as text: the page is laid out as text first (lynx), as
                    // the print verb lays it out on Windows.
                    ProcessStartInfo layout = new ProcessStartInfo("lynx", "-dump -nolist -display_charset=utf-8 \"" + file + "\"");
                    layout.UseShellExecute = false;
                    layout.RedirectStandardOutput = true;
                    using (Process lynx = Process.Start(layout))
                    {
                        // The text is written beside the page, and file is changed to it so that
                        // lp prints the laid-out text. For example, print_ab.html gives
                        // print_ab.txt.
                        file = Path.ChangeExtension(file, ".txt");
                        // ReadToEnd returns only when lynx closes its output, so the text is
                        // complete before lp starts.
                        File.WriteAllText(file, lynx.StandardOutput.ReadToEnd(), Encoding.UTF8);
                    }
                }
                if (!string.IsNullOrEmpty(printer))
                {
                    // lp's -d option names the destination; the quotes keep a name with spaces as
                    // one argument.
                    args += "-d \"" + printer + "\" ";
                }
                if (landscape)
                {
                    // Landscape is applied only here; the Windows branch ignores the flag.
                    args += "-o landscape ";
                }
                psi = new ProcessStartInfo("lp", args + "\"" + file + "\"");
                psi.UseShellExecute = false;
            }
            else
            {
                psi = new ProcessStartInfo(file);
                // Verbs need the shell, since print and printto are registered per file type, and
                // the program tied to .html or .pdf does the printing.
                psi.UseShellExecute = true;
                if (string.IsNullOrEmpty(printer))
                {
                    psi.Verb = "print";
                }
                else
                {
                    psi.Verb = "printto";
                    psi.Arguments = "\"" + printer + "\"";
                }
            }
            psi.CreateNoWindow = true;
            // Not waited on: the method returns once the process is started, and its outcome is
            // not checked.
            Process.Start(psi);
        }

        /// <summary>
        /// Writes controls as HTML: a control that prints itself does so, the others print their
        /// texts and values, with containers walked top to bottom.
        /// </summary>
        public class PrintDynamicSchema
        {
            public static void PrintForm(Form form, string styleSheetFileName)
            {
                PrintTools.PrintForm(form, styleSheetFileName);
            }

            public static StringBuilder PrintHtmlHeader(string styleSheetFileName)
            {
                StringBuilder sb = new StringBuilder();
                sb.Append("<html><head><meta http-equiv='Content-Type' content='text/html; charset=utf-8'>");
                // A missing or unnamed style sheet gives an unstyled page rather than an error.
                if (!string.IsNullOrEmpty(styleSheetFileName) && File.Exists(styleSheetFileName))
                {
                    sb.Append("<style type='text/css'>");
                    sb.Append(File.ReadAllText(styleSheetFileName));
                    sb.Append("</style>");
                }
                sb.Append("</head><body>");
                return sb;
            }

            public static void PrintControls(Control.ControlCollection controls, StringBuilder sb)
            {
                // Copied so the sort does not reorder the control's own collection.
                ArrayList sorted = new ArrayList(controls);
                // Sorted by position rather than collection order, so the page follows the screen
                // from top to bottom.
                sorted.Sort(new EnhancedYPositonComparer());
                foreach (Control control in sorted)
                {
                    GenerateHtml(control, sb);
                }
            }

            /// <summary>
            /// Closes the page, with the footer text when one is given, and prints it.
            /// </summary>
            public static void PrintHtmlFooter(StringBuilder sb, string footer, string printer)
            {
                if (!string.IsNullOrEmpty(footer))
                {
                    sb.Append("<div class='footer'>" + WebUtility.HtmlEncode(footer) + "</div>");
                }
                sb.Append("</body></html>");
                // Every page closed here is printed at once; only the footer text is encoded, not
                // the body before it.
                PrintFile(WriteHtml(sb), printer, false);
            }

            public static void GenerateHtml(Control control, StringBuilder sb)
            {
                // The order of tests matters. A control implementing IPrintableControl prints
                // itself even if it is also a container or a checkbox. CheckBox and RadioButton
                // derive from ButtonBase, so they are excluded from the button case and reach
                // their own branches.
                if (control is IPrintableControl)
                {
                    ((IPrintableControl)control).AsHtml(sb);
                }
                else if (control is ButtonBase && !(control is CheckBox) && !(control is RadioButton))
                {
                    // Buttons are not printed.
                }
                else if (control is CheckBox)
                {
                    CheckBox checkBox = (CheckBox)control;
                    // An unchecked box gets two non-breaking spaces, so its mark takes about the
                    // width of an X.
                    sb.Append("<div class='checkbox'>" + (checkBox.Checked ? "[X] " : "[&nbsp;&nbsp;] ") + WebUtility.HtmlEncode(checkBox.Text) + "</div>");
                }
                else if (control is RadioButton)
                {
                    RadioButton radioButton = (RadioButton)control;
                    sb.Append("<div class='radiobutton'>" + (radioButton.Checked ? "(X) " : "(&nbsp;&nbsp;) ") + WebUtility.HtmlEncode(radioButton.Text) + "</div>");
                }
                else if (control is TextBoxBase || control is ComboBox || control is DateTimePicker || control is NumericUpDown)
                {
                    // The text is encoded first and its line breaks turned into br tags
                    // afterwards, so the tags stay markup. For example, "a\r\nb" gives "a<br>b".
                    sb.Append("<div class='textbox'>" + WebUtility.HtmlEncode(control.Text).Replace("\r\n", "<br>").Replace("\n", "<br>") + "</div>");
                }
                else if (control is ListView)
                {
                    ListView listView = (ListView)control;
                    sb.Append("<table class='listview'><tr>");
                    foreach (ColumnHeader column in listView.Columns)
                    {
                        sb.Append("<th>" + WebUtility.HtmlEncode(column.Text) + "</th>");
                    }
                    sb.Append("</tr>");
                    foreach (ListViewItem item in listView.Items)
                    {
                        sb.Append("<tr>");
                        foreach (ListViewItem.ListViewSubItem subItem in item.SubItems)
                        {
                            sb.Append("<td>" + WebUtility.HtmlEncode(subItem.Text) + "</td>");
                        }
                        sb.Append("</tr>");
                    }
                    sb.Append("</table>");
                }
                else if (control is GroupBox)
                {
                    // The caption becomes the legend, and the children are printed inside the
                    // fieldset by the same sorting rule.
                    sb.Append("<fieldset><legend>" + WebUtility.HtmlEncode(control.Text) + "</legend>");
                    PrintControls(control.Controls, sb);
                    sb.Append("</fieldset>");
                }
                else if (control.Controls.Count > 0)
                {
                    // Any other container, such as a panel, adds no markup of its own, and its
                    // children are printed in place. Controls that match no branch write nothing.
                    PrintControls(control.Controls, sb);
                }
                else if (control is Label && !string.IsNullOrEmpty(control.Text))
                {
                    sb.Append("<div class='label'>" + WebUtility.HtmlEncode(control.Text) + "</div>");
                }
            }

            /// <summary>
            /// Orders controls top to bottom; controls whose heights overlap stand on one row and
            /// compare as equal.
            /// </summary>
            public class EnhancedYPositonComparer : IComparer
            {
                public int Compare(object x, object y)
                {
                    Control a = (Control)x;
                    Control b = (Control)y;
                    // Each must start above the other's bottom. For example, tops 10 and 20 with
                    // height 15 overlap (10<35, 20<25) and give 0, while spans 0..10 and 10..20 do
                    // not.
                    if (a.Top < b.Bottom && b.Top < a.Bottom)
                    {
                        return 0;
                    }
                    // Apart from that, the smaller Top comes first.
                    return a.Top.CompareTo(b.Top);
                }
            }

            /// <summary>
            /// Orders controls left to right.
            /// </summary>
            public class ControlXPositonComparer : IComparer
            {
                public int Compare(object x, object y)
                {
                    // Only Left is compared; vertical position plays no part.
                    return ((Control)x).Left.CompareTo(((Control)y).Left);
                }
            }
        }
    }
}
