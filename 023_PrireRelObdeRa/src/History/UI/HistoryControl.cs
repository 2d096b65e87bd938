/*
 * Designer-built user control holding a single details-mode list view with four columns, whose
 * rows are formatted by HistoryListViewFormat. The default sort is column index 2, the change date
 * column, in descending order. The list view is public so the owning process can assign its
 * DataList.
 */
using System.Windows.Forms;
using System.Drawing;
using System.Collections;
using log4net;
using PrireRel.Framework;
using PrireRel.Data;
using static PrireRel.Framework.Statics;
using PrireRel.Controls;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.History.UI
{
  /// <summary>
  /// This control shows the history of the key fields in this UIP. 
  /// </summary>
  public class HistoryControl : System.Windows.Forms.UserControl
  {
    #region Member variables

    /// <summary>
    /// Public so HistoryUIP can set and refresh DataList. The header texts set in
    /// InitializeComponent must stay the ones HistoryListViewFormat switches on, or those cells
    /// show "?".
    /// </summary>
    public ObdeRa.Controls.ListView listViewHistory;
    private System.Windows.Forms.ColumnHeader columnHeader1;
    private System.Windows.Forms.ColumnHeader columnHeader2;
    private System.Windows.Forms.ColumnHeader columnHeader3;
    private System.Windows.Forms.ColumnHeader columnHeader4;
    private System.ComponentModel.Container components = null;
    private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

    #endregion

    #region Initialization

    public HistoryControl()
    {
      // This call is required by the Windows.Forms Designer.
      InitializeComponent();
    }

    /// <summary> 
    /// Clean up any resources being used.
    /// </summary>
    protected override void Dispose(bool disposing)
    {
      // components stays null unless the designer adds container components, hence the check.
      if (disposing && components != null)
      {
        components.Dispose();
      }
      base.Dispose(disposing);
    }

    #endregion

    #region Components Designer generated code
    /// <summary> 
    /// Required method for Designer support - do not modify 
    /// the contents of this method with the code editor.
    /// </summary>
    private void InitializeComponent()
    {
      System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(HistoryControl));
      PrireRel.ObdeRa.History.UI.HistoryListViewFormat historyListViewFormat1 = new PrireRel.ObdeRa.History.UI.HistoryListViewFormat();
      this.listViewHistory = new PrireRel.ObdeRa.Controls.ListView();
      this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
      this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
      this.columnHeader3 = new System.Windows.Forms.ColumnHeader();
      this.columnHeader4 = new System.Windows.Forms.ColumnHeader();
      this.SuspendLayout();
      // 
      // listViewHistory
      // 
      this.listViewHistory.AllowColumnReorder = true;
      this.listViewHistory.AllowColumnSort = true;
      this.listViewHistory.AllowColumnToggling = true;
      this.listViewHistory.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
      this.listViewHistory.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
      this.listViewHistory.CheckChangeOnDoubleClick = true;
      this.listViewHistory.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewHistory.CheckedDataObjects")));
      this.listViewHistory.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeader1,
            this.columnHeader2,
            this.columnHeader3,
            this.columnHeader4});
      this.listViewHistory.ConfigName = "ctrlHistoryUI";
      this.listViewHistory.DataList = null;
      this.listViewHistory.DefaultSortedColumnIndex = 2;
      this.listViewHistory.Dock = System.Windows.Forms.DockStyle.Fill;
      this.listViewHistory.EnableSearch = false;
      this.listViewHistory.FitToPage = false;
      this.listViewHistory.Font = new System.Drawing.Font("Verdana", 7F);
      this.listViewHistory.ForeColor = System.Drawing.Color.Black;
      this.listViewHistory.FullRowSelect = true;
      this.listViewHistory.GridLines = true;
      this.listViewHistory.HideSelection = false;
      historyListViewFormat1.ListView = this.listViewHistory;
      this.listViewHistory.ListViewFormat = historyListViewFormat1;
      this.listViewHistory.Location = new System.Drawing.Point(0, 0);
      this.listViewHistory.Name = "listViewHistory";
      this.listViewHistory.RightToLeft = System.Windows.Forms.RightToLeft.No;
      this.listViewHistory.SelectedDataObject = null;
      this.listViewHistory.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewHistory.SelectedDataObjects")));
      this.listViewHistory.Size = new System.Drawing.Size(871, 338);
      this.listViewHistory.Sorting = System.Windows.Forms.SortOrder.Descending;
      this.listViewHistory.StatusMessageHandler = null;
      this.listViewHistory.TabIndex = 3;
      this.listViewHistory.Title = "";
      this.listViewHistory.UseColoredList = false;
      this.listViewHistory.UseCompatibleStateImageBehavior = false;
      this.listViewHistory.View = System.Windows.Forms.View.Details;
      // 
      // columnHeader1
      // 
      this.columnHeader1.Text = "Felt";
      this.columnHeader1.Width = 156;
      // 
      // columnHeader2
      // 
      this.columnHeader2.Text = "Sidst ændret af";
      this.columnHeader2.Width = 200;
      // 
      // columnHeader3
      // 
      this.columnHeader3.Text = "Ændret dato";
      this.columnHeader3.Width = 200;
      // 
      // columnHeader4
      // 
      this.columnHeader4.Text = "Ny værdi";
      this.columnHeader4.Width = 290;
      // 
      // HistoryControl
      // 
      this.BackColor = System.Drawing.Color.White;
      this.Controls.Add(this.listViewHistory);
      this.Name = "HistoryControl";
      this.Size = new System.Drawing.Size(871, 338);
      this.ResumeLayout(false);

    }
    #endregion
  }
}
