/*
 * A Windows Forms control for entering a SCOR dental schema. It holds two tooth grids for the
 * upper and lower jaw, four small gingivitis/marginalis grids, a set of finding checkboxes and a
 * few statistics text boxes. FillGrid and FillGridFromKontinuation load SCORSchemaDataObject
 * instances into the grids. They mark teeth present first, because the teeth collection gates
 * which SCOR codes may be written, and TakesPrecedence decides which code survives in a cell. The
 * Generate* methods and GetOrtoAndStatMap read the boxes and grids back out. SCOREditMode is
 * switched off while data is loaded so the cell-change handlers do not blank dependent rows. A
 * Ctrl+Shift+W digit sequence moves focus to a cell or toggles a box.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Journal;
using log4net;
using PrireRel.CybeTor.Framework;
using NullableTypes;
using PrireRel.CybeTor.Journal.UI.SCOR;
using PrireRel.CybeTor.Journal.BM.SCOR;
using PrireRel.CybeTor.Data;
using System.Reflection;
using DateTime = System.DateTime;

namespace PrireRel.CybeTor.Journal.UI.SCOR
{
	/// <summary>
	/// Summary description for SCORSchemaControl.
	/// </summary>
	public class SCORSchemaControl : UserControl, IShortcutEnabledControl
	{
		/// <summary>
		/// Created in InitGrids rather than in the designer code, with true for the upper jaw and
		/// false for the lower, then docked into PanelSchemaUpper and PanelSchemaLower.
		/// </summary>
		internal GridToothControl GridUpper;
		internal GridToothControl GridLower;
		/// <summary>
		/// Tooth ids written to row 0 by SetToothPresentInGrid. SetScorValuesInGrid writes a code
		/// only for ids contained here. Only InitGrids and ClearGrids replace it with a new empty
		/// Teeth, so FillGrid adds to whatever earlier fills left.
		/// </summary>
		private Teeth teeth;

		/// <summary>
		/// Read by checkLastReg for its EntityId, so it must be set before that method is called.
		/// </summary>
		private PrireRel.Interfaces.IPatient _Patient;

		private System.ComponentModel.IContainer components;
		internal PrireRel.Controls.Button buttonRegister;
		internal PrireRel.Controls.CheckBox checkBoxJournalCollateScorRegistrations;
		internal PrireRel.Controls.Button buttonTransfer;
		internal PrireRel.Controls.Button ButtonSCORFromContinuation;
		/// <summary>
		/// Designer-created watcher. Every statistics box except TextBoxVar, every finding checkbox
		/// and every gingiv grid is registered with it through SetNotifyOnChange.
		/// </summary>
		internal GUIWatcher guiWatcher1;
		internal System.Windows.Forms.Panel PanelLow;
		internal GroupBoxPanel PanelSchemas;
		internal PrireRel.Controls.GroupBox GroupBoxGingiv;
		internal System.Windows.Forms.Panel PanelGingivGrid3;
		internal System.Windows.Forms.Panel PanelGingivGrid2;
		internal System.Windows.Forms.Panel PanelGingivGrid4;
		internal System.Windows.Forms.Panel PanelGingivGrid1;
		internal PrireRel.Controls.GroupBox GroupBoxSchemaLower;
		internal System.Windows.Forms.Panel PanelSchemaLower;
		internal PrireRel.Controls.GroupBox GroupBoxSchemaUpper;
		internal System.Windows.Forms.Panel PanelSchemaUpper;
		internal GroupBoxPanel PanelBottomRight;
		internal PrireRel.Controls.GroupBox GroupBoxStat;
		internal PrireRel.Controls.Label Label5;
		internal PrireRel.Controls.Label Label4;
		internal PrireRel.Controls.Label Label3;
		internal PrireRel.Controls.GroupBox GroupBoxToothPlaceErrors;
		internal PrireRel.Controls.Label LabelORNeeds;
		internal PrireRel.Controls.Button ButtonCreateSCOREntry;
		internal PrireRel.Controls.Label Label1;
		internal PrireRel.Controls.Label LabelSCOR;
		internal PrireRel.Controls.CheckBox CheckBoxEruption;
		internal PrireRel.Controls.CheckBox CheckBoxRotation;
		internal PrireRel.Controls.CheckBox CheckBoxKipning;
		internal PrireRel.Controls.CheckBox CheckBoxInverted;
		internal PrireRel.Controls.CheckBox CheckBoxExtremeMaxibularOverbite;
		internal PrireRel.Controls.CheckBox CheckBoxMandibularOverbite;
		internal PrireRel.Controls.CheckBox CheckBoxDeepBite;
		internal PrireRel.Controls.CheckBox CheckBoxOpenBite;
		internal PrireRel.Controls.CheckBox CheckBoxDistalOcclusion;
		internal PrireRel.Controls.CheckBox CheckBoxCrossBite;
		internal PrireRel.Controls.CheckBox CheckBoxMessialOcclusion;
		internal PrireRel.Controls.CheckBox CheckBoxScissorBite;
		internal PrireRel.Controls.CheckBox CheckBoxMiddleLineDisplacement;
		internal PrireRel.Controls.CheckBox CheckBoxForcefulDisplacement;
		internal PrireRel.Controls.CheckBox CheckBoxExtremeSpaceProblemUpperjaw;
		internal PrireRel.Controls.CheckBox CheckBoxExtremeSpaceProblemsLowerjaw;
		internal PrireRel.Controls.CheckBox CheckBoxExtremeSpaceSurplusUpperjaw;
		internal PrireRel.Controls.CheckBox CheckBoxExtremeSpaceSurplusLowerjaw;
		internal PrireRel.Controls.CheckBox CheckBoxOralHabbits;
		internal PrireRel.Controls.CheckBox CheckBoxDiastemaMediale;
		internal PrireRel.Controls.CheckBox CheckBoxHypodontia;
		internal PrireRel.Controls.CheckBox CheckBoxOligodontia;

		internal PrireRel.Controls.TextBox TextBoxDisp;
		internal PrireRel.Controls.TextBox TextBoxVar;
		internal PrireRel.Controls.TextBox TextBoxORNeeds;
		internal PrireRel.Controls.TextBox TextBoxStat1;
		internal PrireRel.Controls.TextBox TextBoxStat2;
		internal PrireRel.Controls.TextBox TextBoxStat3;
		internal PrireRel.Controls.TextBox TextBoxStat4;

		/// <summary>
		/// Null while no shortcut sequence is in progress. Ctrl+Shift+W sets it to an empty list,
		/// digits are appended, and it is set back to null once CanResolveShortcut reports the
		/// sequence finished, or when any unrelated key arrives.
		/// </summary>
		private List<Keys> keyboardShortcutSequance;

		private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
		
		#region Ekstra funktionalitet 20101007		
		
		/// <summary>
		/// True until Init has built and wired the grids, so both jaw cell-change handlers return
		/// at once for events raised during construction.
		/// </summary>
		private bool InitMode = true;
		/// <summary>
		/// When false, the jaw cell-change handlers skip their row-clearing rules. FillGrid,
		/// FillGridFromKontinuation and the continuation button clear it for the duration of their
		/// work and set it back to true afterwards.
		/// </summary>
		private bool SCOREditMode = true;		// prevents the statistics fields from being blanked if you change scor-grid

		/// <summary>
		/// Each gingiv grid has three tooth columns and two rows. Row 0 is gingivitis and row 1 is
		/// marginalis, matching the GridRow 0 and 1 used by SetGingivMargGrid and
		/// GenerateLinesFromGridGingivMarg.
		/// </summary>
		internal Grid GridGingiv1 = new Grid();
		internal Grid GridGingiv2 = new Grid();
		internal Grid GridGingiv3 = new Grid();
		internal Grid GridGingiv4 = new Grid();

		#endregion

		/// <summary>
		/// Raised, with this control as sender and null event args, whenever the content watcher of
		/// either jaw grid reports a change.
		/// </summary>
		public event EventHandler ControlChanged;

		public enum scorSchemaMode
		{
			scorSchemaView = 0,
			scorSchemaEdit = 1,
		}
		
		/// <summary>
		/// InitializeComponent must run before Init, because InitGrids adds the grids into panels
		/// that the designer code creates.
		/// </summary>
		public SCORSchemaControl()
		{
			InitializeComponent();
			
			Init();

		}

		/// <summary>
		/// InitMode is cleared only after every grid exists and every handler is attached, so later
		/// cell edits go through the jaw rules.
		/// </summary>
		private void Init()
		{	
			InitGrids();
			InitMode = false;
		}

 		private void InitGrids()
		{
			GridUpper = new GridToothControl(true);
			GridLower = new GridToothControl(false);
			teeth = new Teeth();

			// Truncation tooltips and triangles are turned off on both jaw grids.
			GridLower.ShowToolTipWhenCellContentIsTruncated = false;
			GridLower.ShowTriangleWhenCellContentIsTruncated = false;
			GridUpper.ShowToolTipWhenCellContentIsTruncated = false;
			GridUpper.ShowTriangleWhenCellContentIsTruncated = false;
			//-----------------------------------------------------------------
			PanelSchemaUpper.DockPadding.All = 10;
			PanelSchemaUpper.Controls.Add(GridUpper);


			PanelSchemaLower.DockPadding.All = 10;
			PanelSchemaLower.Controls.Add(GridLower);

			//-----------------------------------------------------------------
			GridUpper.Dock = DockStyle.Fill;
			// BringToFront puts the fill-docked grid on top of the z-order, so it is laid out last
			// and takes all the space left in the panel.
			GridUpper.BringToFront();

			GridLower.Dock = DockStyle.Fill;
			GridLower.BringToFront();

			//----------- Parodontalgrid 14 feb 2011 ---------------------------------
			PanelGingivGrid1.Controls.Add(GridGingiv1);
			GridGingiv1.Dock = DockStyle.Fill;
			GridGingiv1.Style = Grid.Styles.NoRowHeader; 
			// Registering the gingiv grid with guiWatcher1 lets this control's watcher track edits
			// made in it; the same step is repeated for the other three grids.
			guiWatcher1.SetNotifyOnChange(GridGingiv1, true);

			PanelGingivGrid2.Controls.Add(GridGingiv2);
			GridGingiv2.Dock = DockStyle.Fill;
			GridGingiv2.Style = Grid.Styles.NoRowHeader; 
			guiWatcher1.SetNotifyOnChange(GridGingiv2, true);

			PanelGingivGrid3.Controls.Add(GridGingiv3);
			GridGingiv3.Dock = DockStyle.Fill;
			GridGingiv3.Style = Grid.Styles.NoRowHeader; 
			guiWatcher1.SetNotifyOnChange(GridGingiv3, true);

			PanelGingivGrid4.Controls.Add(GridGingiv4);
			GridGingiv4.Dock = DockStyle.Fill;
			GridGingiv4.Style = Grid.Styles.NoRowHeader; 
			guiWatcher1.SetNotifyOnChange(GridGingiv4, true);

			//-----------------------------------------------------------------
			string[] rowLabels = { @"Gingiv:", @"Marg:" };
			// GridGingiv1 gets the column names and the explicit row labels. The others receive
			// the same array refilled with their names and a row count of 2. Column order per grid
			// (6+ 2+ 1+, +1 +2 +6, 6- 2- 1-, -1 -2 -6) must match the index i used in
			// SetGingivMargGrid and the id table in GenerateLinesFromGridGingivMarg.
			string[] toothNames = { @"6+", @"2+", @"1+" };
			GridGingiv1.InitGrid(toothNames, rowLabels);
			// Each gingiv cell accepts one character, which is enough for the "1" and "X" markers
			// written by SetGingivMargGrid.
			GridGingiv1.MaxInputLength = 1;
			toothNames[0] = @"+1";
			toothNames[1] = @"+2";
			toothNames[2] = @"+6";
			GridGingiv2.InitGrid(toothNames, 2);
			GridGingiv2.MaxInputLength = 1;
			toothNames[0] = @"6-";
			toothNames[1] = @"2-";
			toothNames[2] = @"1-";
			GridGingiv3.InitGrid(toothNames, 2);
			GridGingiv3.MaxInputLength = 1;
			toothNames[0] = @"-1";
			toothNames[1] = @"-2";
			toothNames[2] = @"-6";
			GridGingiv4.InitGrid(toothNames, 2);
			GridGingiv4.MaxInputLength = 1;

			//-----------------------------------------------------------------
			GridUpper.LockCell(5, 1);		// Upper jaw: locked cells
			GridUpper.LockCell(6, 1);
			GridUpper.LockCell(7, 1);
			GridUpper.LockCell(8, 1);
			GridUpper.LockCell(9, 1);
			GridUpper.LockCell(10, 1);
	
			GridLower.LockCell(5, 1);		// Lower jaw: locked cells
			GridLower.LockCell(6, 1);
			GridLower.LockCell(7, 1);
			GridLower.LockCell(8, 1);
			GridLower.LockCell(9, 1);
			GridLower.LockCell(10, 1);
	
		
			// Grids() returns all six grids, so both jaw grids and the gingiv grids get centered
			// values; the foreach cast requires GridToothControl to be a Grid.
			foreach (Grid item in Grids())
			{
				item.ValueAlignment = HorizontalAlignment.Center;
			}
			
			//-----------------------------------------------------------------
			GridLower.CellValueChangedEvent += GridLower_CellValueChanged;
			// Each jaw grid has its own handler holding the row-clearing rules, while all four
			// gingiv grids share GingGrid_CellValueChanged.
			GridUpper.CellValueChangedEvent += GridUpper_CellValueChanged;
			GridGingiv1.CellValueChangedEvent += GingGrid_CellValueChanged;
			GridGingiv2.CellValueChangedEvent += GingGrid_CellValueChanged;
			GridGingiv3.CellValueChangedEvent += GingGrid_CellValueChanged;
			GridGingiv4.CellValueChangedEvent += GingGrid_CellValueChanged;


			// Event subscription
			GridLower.guiWatcher1.ContentChanged += guiWatcher1_ContentChanged;
			// The jaw grids' own watchers are forwarded through guiWatcher1_ContentChanged as this
			// control's ControlChanged event.
			GridUpper.guiWatcher1.ContentChanged += guiWatcher1_ContentChanged;
		}

		#region Dispose

		/// <summary>
		/// Every handler attached in InitGrids is detached before the grids are disposed, and
		/// base.Dispose runs last in both the disposing and finalizing paths.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			log.Debug(">>>>>>>>DISPOSING");
			if (disposing)
			{
				// unsubscribe events to be able to dispose the controls. - jan 11
				GridLower.CellValueChangedEvent -= GridLower_CellValueChanged;
				GridUpper.CellValueChangedEvent -= GridUpper_CellValueChanged;
				GridGingiv1.CellValueChangedEvent -= GingGrid_CellValueChanged;
				GridGingiv2.CellValueChangedEvent -= GingGrid_CellValueChanged;
				GridGingiv3.CellValueChangedEvent -= GingGrid_CellValueChanged;
				GridGingiv4.CellValueChangedEvent -= GingGrid_CellValueChanged;
				GridLower.guiWatcher1.ContentChanged -= guiWatcher1_ContentChanged;
				GridUpper.guiWatcher1.ContentChanged -= guiWatcher1_ContentChanged;

				// The six grids are disposed explicitly, only when disposing is true.
				GridLower.Dispose();
				GridUpper.Dispose();
				GridGingiv1.Dispose();
				GridGingiv2.Dispose();
				GridGingiv3.Dispose();
				GridGingiv4.Dispose();
			}
			base.Dispose(disposing);
		}

		#endregion


		#region ###  Designer

		// ReSharper disable UnusedMember.Local
		// ReSharper disable InconsistentNaming

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		[System.Diagnostics.DebuggerStepThrough]
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            this.guiWatcher1 = new PrireRel.Controls.GUIWatcher(this.components);
            this.TextBoxStat4 = new PrireRel.Controls.TextBox();
            this.TextBoxStat3 = new PrireRel.Controls.TextBox();
            this.TextBoxStat2 = new PrireRel.Controls.TextBox();
            this.TextBoxStat1 = new PrireRel.Controls.TextBox();
            this.TextBoxDisp = new PrireRel.Controls.TextBox();
            this.TextBoxORNeeds = new PrireRel.Controls.TextBox();
            this.CheckBoxOligodontia = new PrireRel.Controls.CheckBox();
            this.CheckBoxHypodontia = new PrireRel.Controls.CheckBox();
            this.CheckBoxDiastemaMediale = new PrireRel.Controls.CheckBox();
            this.CheckBoxOralHabbits = new PrireRel.Controls.CheckBox();
            this.CheckBoxExtremeSpaceSurplusLowerjaw = new PrireRel.Controls.CheckBox();
            this.CheckBoxExtremeSpaceSurplusUpperjaw = new PrireRel.Controls.CheckBox();
            this.CheckBoxExtremeSpaceProblemsLowerjaw = new PrireRel.Controls.CheckBox();
            this.CheckBoxExtremeSpaceProblemUpperjaw = new PrireRel.Controls.CheckBox();
            this.CheckBoxForcefulDisplacement = new PrireRel.Controls.CheckBox();
            this.CheckBoxMiddleLineDisplacement = new PrireRel.Controls.CheckBox();
            this.CheckBoxScissorBite = new PrireRel.Controls.CheckBox();
            this.CheckBoxCrossBite = new PrireRel.Controls.CheckBox();
            this.CheckBoxMessialOcclusion = new PrireRel.Controls.CheckBox();
            this.CheckBoxDistalOcclusion = new PrireRel.Controls.CheckBox();
            this.CheckBoxOpenBite = new PrireRel.Controls.CheckBox();
            this.CheckBoxDeepBite = new PrireRel.Controls.CheckBox();
            this.CheckBoxMandibularOverbite = new PrireRel.Controls.CheckBox();
            this.CheckBoxExtremeMaxibularOverbite = new PrireRel.Controls.CheckBox();
            this.CheckBoxInverted = new PrireRel.Controls.CheckBox();
            this.CheckBoxKipning = new PrireRel.Controls.CheckBox();
            this.CheckBoxRotation = new PrireRel.Controls.CheckBox();
            this.CheckBoxEruption = new PrireRel.Controls.CheckBox();
            this.checkBoxJournalCollateScorRegistrations = new PrireRel.Controls.CheckBox();
            this.PanelLow = new System.Windows.Forms.Panel();
            this.PanelSchemas = new PrireRel.Controls.GroupBoxPanel();
            this.GroupBoxGingiv = new PrireRel.Controls.GroupBox();
            this.PanelGingivGrid3 = new System.Windows.Forms.Panel();
            this.PanelGingivGrid2 = new System.Windows.Forms.Panel();
            this.PanelGingivGrid4 = new System.Windows.Forms.Panel();
            this.PanelGingivGrid1 = new System.Windows.Forms.Panel();
            this.GroupBoxSchemaLower = new PrireRel.Controls.GroupBox();
            this.PanelSchemaLower = new System.Windows.Forms.Panel();
            this.GroupBoxSchemaUpper = new PrireRel.Controls.GroupBox();
            this.PanelSchemaUpper = new System.Windows.Forms.Panel();
            this.PanelBottomRight = new PrireRel.Controls.GroupBoxPanel();
            this.GroupBoxStat = new PrireRel.Controls.GroupBox();
            this.buttonTransfer = new PrireRel.Controls.Button();
            this.buttonRegister = new PrireRel.Controls.Button();
            this.ButtonCreateSCOREntry = new PrireRel.Controls.Button();
            this.Label5 = new PrireRel.Controls.Label();
            this.Label4 = new PrireRel.Controls.Label();
            this.TextBoxVar = new PrireRel.Controls.TextBox();
            this.Label3 = new PrireRel.Controls.Label();
            this.ButtonSCORFromContinuation = new PrireRel.Controls.Button();
            this.Label1 = new PrireRel.Controls.Label();
            this.LabelSCOR = new PrireRel.Controls.Label();
            this.GroupBoxToothPlaceErrors = new PrireRel.Controls.GroupBox();
            this.LabelORNeeds = new PrireRel.Controls.Label();
            this.PanelLow.SuspendLayout();
            this.PanelSchemas.SuspendLayout();
            this.GroupBoxGingiv.SuspendLayout();
            this.GroupBoxSchemaLower.SuspendLayout();
            this.GroupBoxSchemaUpper.SuspendLayout();
            this.PanelBottomRight.SuspendLayout();
            this.GroupBoxStat.SuspendLayout();
            this.GroupBoxToothPlaceErrors.SuspendLayout();
            this.SuspendLayout();
            // 
            // TextBoxStat4
            // 
            this.TextBoxStat4.Font = new System.Drawing.Font("Verdana", 8F);
            this.TextBoxStat4.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.TextBoxStat4.Location = new System.Drawing.Point(240, 56);
            this.TextBoxStat4.MaxLength = 1;
            this.TextBoxStat4.Name = "TextBoxStat4";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxStat4, true);
            this.TextBoxStat4.Size = new System.Drawing.Size(16, 20);
            this.TextBoxStat4.TabIndex = 11;
            // 
            // TextBoxStat3
            // 
            this.TextBoxStat3.Font = new System.Drawing.Font("Verdana", 8F);
            this.TextBoxStat3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.TextBoxStat3.Location = new System.Drawing.Point(216, 56);
            this.TextBoxStat3.MaxLength = 1;
            this.TextBoxStat3.Name = "TextBoxStat3";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxStat3, true);
            this.TextBoxStat3.Size = new System.Drawing.Size(16, 20);
            this.TextBoxStat3.TabIndex = 10;
            // 
            // TextBoxStat2
            // 
            this.TextBoxStat2.Font = new System.Drawing.Font("Verdana", 8F);
            this.TextBoxStat2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.TextBoxStat2.Location = new System.Drawing.Point(192, 56);
            this.TextBoxStat2.MaxLength = 1;
            this.TextBoxStat2.Name = "TextBoxStat2";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxStat2, true);
            this.TextBoxStat2.Size = new System.Drawing.Size(16, 20);
            this.TextBoxStat2.TabIndex = 9;
            // 
            // TextBoxStat1
            // 
            this.TextBoxStat1.Font = new System.Drawing.Font("Verdana", 8F);
            this.TextBoxStat1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.TextBoxStat1.Location = new System.Drawing.Point(168, 56);
            this.TextBoxStat1.MaxLength = 1;
            this.TextBoxStat1.Name = "TextBoxStat1";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxStat1, true);
            this.TextBoxStat1.Size = new System.Drawing.Size(16, 20);
            this.TextBoxStat1.TabIndex = 3;
            // 
            // TextBoxDisp
            // 
            this.TextBoxDisp.Font = new System.Drawing.Font("Verdana", 8F);
            this.TextBoxDisp.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.TextBoxDisp.Location = new System.Drawing.Point(96, 56);
            this.TextBoxDisp.MaxLength = 2;
            this.TextBoxDisp.Name = "TextBoxDisp";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxDisp, true);
            this.TextBoxDisp.Size = new System.Drawing.Size(38, 20);
            this.TextBoxDisp.TabIndex = 2;
            // 
            // TextBoxORNeeds
            // 
            this.TextBoxORNeeds.Font = new System.Drawing.Font("Verdana", 8F);
            this.TextBoxORNeeds.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.TextBoxORNeeds.Location = new System.Drawing.Point(281, 228);
            this.TextBoxORNeeds.MaxLength = 2;
            this.TextBoxORNeeds.Name = "TextBoxORNeeds";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxORNeeds, true);
            this.TextBoxORNeeds.Size = new System.Drawing.Size(47, 20);
            this.TextBoxORNeeds.TabIndex = 22;
            // 
            // CheckBoxOligodontia
            // 
            this.CheckBoxOligodontia.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxOligodontia.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxOligodontia.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxOligodontia.Location = new System.Drawing.Point(205, 198);
            this.CheckBoxOligodontia.Name = "CheckBoxOligodontia";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxOligodontia, true);
            this.CheckBoxOligodontia.Size = new System.Drawing.Size(152, 16);
            this.CheckBoxOligodontia.TabIndex = 21;
            this.CheckBoxOligodontia.Text = "Oligodonti";
            this.CheckBoxOligodontia.UseVisualStyleBackColor = false;
            // 
            // CheckBoxHypodontia
            // 
            this.CheckBoxHypodontia.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxHypodontia.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxHypodontia.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxHypodontia.Location = new System.Drawing.Point(205, 182);
            this.CheckBoxHypodontia.Name = "CheckBoxHypodontia";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxHypodontia, true);
            this.CheckBoxHypodontia.Size = new System.Drawing.Size(152, 16);
            this.CheckBoxHypodontia.TabIndex = 20;
            this.CheckBoxHypodontia.Text = "Hypodonti";
            this.CheckBoxHypodontia.UseVisualStyleBackColor = false;
            // 
            // CheckBoxDiastemaMediale
            // 
            this.CheckBoxDiastemaMediale.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxDiastemaMediale.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxDiastemaMediale.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxDiastemaMediale.Location = new System.Drawing.Point(205, 158);
            this.CheckBoxDiastemaMediale.Name = "CheckBoxDiastemaMediale";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxDiastemaMediale, true);
            this.CheckBoxDiastemaMediale.Size = new System.Drawing.Size(152, 16);
            this.CheckBoxDiastemaMediale.TabIndex = 19;
            this.CheckBoxDiastemaMediale.Text = "Diastema mediale";
            this.CheckBoxDiastemaMediale.UseVisualStyleBackColor = false;
            // 
            // CheckBoxOralHabbits
            // 
            this.CheckBoxOralHabbits.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxOralHabbits.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxOralHabbits.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxOralHabbits.Location = new System.Drawing.Point(205, 142);
            this.CheckBoxOralHabbits.Name = "CheckBoxOralHabbits";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxOralHabbits, true);
            this.CheckBoxOralHabbits.Size = new System.Drawing.Size(152, 16);
            this.CheckBoxOralHabbits.TabIndex = 18;
            this.CheckBoxOralHabbits.Text = "Orale vaner";
            this.CheckBoxOralHabbits.UseVisualStyleBackColor = false;
            // 
            // CheckBoxExtremeSpaceSurplusLowerjaw
            // 
            this.CheckBoxExtremeSpaceSurplusLowerjaw.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxExtremeSpaceSurplusLowerjaw.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxExtremeSpaceSurplusLowerjaw.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxExtremeSpaceSurplusLowerjaw.Location = new System.Drawing.Point(205, 118);
            this.CheckBoxExtremeSpaceSurplusLowerjaw.Name = "CheckBoxExtremeSpaceSurplusLowerjaw";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxExtremeSpaceSurplusLowerjaw, true);
            this.CheckBoxExtremeSpaceSurplusLowerjaw.Size = new System.Drawing.Size(152, 16);
            this.CheckBoxExtremeSpaceSurplusLowerjaw.TabIndex = 17;
            this.CheckBoxExtremeSpaceSurplusLowerjaw.Text = "Spredtstilling. UK";
            this.CheckBoxExtremeSpaceSurplusLowerjaw.UseVisualStyleBackColor = false;
            // 
            // CheckBoxExtremeSpaceSurplusUpperjaw
            // 
            this.CheckBoxExtremeSpaceSurplusUpperjaw.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxExtremeSpaceSurplusUpperjaw.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxExtremeSpaceSurplusUpperjaw.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxExtremeSpaceSurplusUpperjaw.Location = new System.Drawing.Point(205, 102);
            this.CheckBoxExtremeSpaceSurplusUpperjaw.Name = "CheckBoxExtremeSpaceSurplusUpperjaw";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxExtremeSpaceSurplusUpperjaw, true);
            this.CheckBoxExtremeSpaceSurplusUpperjaw.Size = new System.Drawing.Size(152, 16);
            this.CheckBoxExtremeSpaceSurplusUpperjaw.TabIndex = 16;
            this.CheckBoxExtremeSpaceSurplusUpperjaw.Text = "Spredtstilling. OK";
            this.CheckBoxExtremeSpaceSurplusUpperjaw.UseVisualStyleBackColor = false;
            // 
            // CheckBoxExtremeSpaceProblemsLowerjaw
            // 
            this.CheckBoxExtremeSpaceProblemsLowerjaw.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxExtremeSpaceProblemsLowerjaw.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxExtremeSpaceProblemsLowerjaw.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxExtremeSpaceProblemsLowerjaw.Location = new System.Drawing.Point(205, 78);
            this.CheckBoxExtremeSpaceProblemsLowerjaw.Name = "CheckBoxExtremeSpaceProblemsLowerjaw";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxExtremeSpaceProblemsLowerjaw, true);
            this.CheckBoxExtremeSpaceProblemsLowerjaw.Size = new System.Drawing.Size(195, 16);
            this.CheckBoxExtremeSpaceProblemsLowerjaw.TabIndex = 15;
            this.CheckBoxExtremeSpaceProblemsLowerjaw.Text = "Ekstrem trangsstilling. UK ";
            this.CheckBoxExtremeSpaceProblemsLowerjaw.UseVisualStyleBackColor = false;
            // 
            // CheckBoxExtremeSpaceProblemUpperjaw
            // 
            this.CheckBoxExtremeSpaceProblemUpperjaw.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxExtremeSpaceProblemUpperjaw.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxExtremeSpaceProblemUpperjaw.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxExtremeSpaceProblemUpperjaw.Location = new System.Drawing.Point(205, 62);
            this.CheckBoxExtremeSpaceProblemUpperjaw.Name = "CheckBoxExtremeSpaceProblemUpperjaw";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxExtremeSpaceProblemUpperjaw, true);
            this.CheckBoxExtremeSpaceProblemUpperjaw.Size = new System.Drawing.Size(195, 16);
            this.CheckBoxExtremeSpaceProblemUpperjaw.TabIndex = 14;
            this.CheckBoxExtremeSpaceProblemUpperjaw.Text = "Ekstrem trangsstilling. OK ";
            this.CheckBoxExtremeSpaceProblemUpperjaw.UseVisualStyleBackColor = false;
            // 
            // CheckBoxForcefulDisplacement
            // 
            this.CheckBoxForcefulDisplacement.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxForcefulDisplacement.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxForcefulDisplacement.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxForcefulDisplacement.Location = new System.Drawing.Point(205, 38);
            this.CheckBoxForcefulDisplacement.Name = "CheckBoxForcefulDisplacement";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxForcefulDisplacement, true);
            this.CheckBoxForcefulDisplacement.Size = new System.Drawing.Size(176, 16);
            this.CheckBoxForcefulDisplacement.TabIndex = 13;
            this.CheckBoxForcefulDisplacement.Text = "Tvangs forskydning";
            this.CheckBoxForcefulDisplacement.UseVisualStyleBackColor = false;
            // 
            // CheckBoxMiddleLineDisplacement
            // 
            this.CheckBoxMiddleLineDisplacement.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxMiddleLineDisplacement.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxMiddleLineDisplacement.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxMiddleLineDisplacement.Location = new System.Drawing.Point(205, 22);
            this.CheckBoxMiddleLineDisplacement.Name = "CheckBoxMiddleLineDisplacement";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxMiddleLineDisplacement, true);
            this.CheckBoxMiddleLineDisplacement.Size = new System.Drawing.Size(176, 16);
            this.CheckBoxMiddleLineDisplacement.TabIndex = 12;
            this.CheckBoxMiddleLineDisplacement.Text = "Midtlinie forskydning";
            this.CheckBoxMiddleLineDisplacement.UseVisualStyleBackColor = false;
            // 
            // CheckBoxScissorBite
            // 
            this.CheckBoxScissorBite.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxScissorBite.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxScissorBite.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxScissorBite.Location = new System.Drawing.Point(9, 238);
            this.CheckBoxScissorBite.Name = "CheckBoxScissorBite";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxScissorBite, true);
            this.CheckBoxScissorBite.Size = new System.Drawing.Size(152, 16);
            this.CheckBoxScissorBite.TabIndex = 11;
            this.CheckBoxScissorBite.Text = "Saksbid";
            this.CheckBoxScissorBite.UseVisualStyleBackColor = false;
            // 
            // CheckBoxCrossBite
            // 
            this.CheckBoxCrossBite.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxCrossBite.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxCrossBite.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxCrossBite.Location = new System.Drawing.Point(9, 222);
            this.CheckBoxCrossBite.Name = "CheckBoxCrossBite";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxCrossBite, true);
            this.CheckBoxCrossBite.Size = new System.Drawing.Size(152, 16);
            this.CheckBoxCrossBite.TabIndex = 10;
            this.CheckBoxCrossBite.Text = "Krydsbid";
            this.CheckBoxCrossBite.UseVisualStyleBackColor = false;
            // 
            // CheckBoxMessialOcclusion
            // 
            this.CheckBoxMessialOcclusion.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxMessialOcclusion.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxMessialOcclusion.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxMessialOcclusion.Location = new System.Drawing.Point(9, 198);
            this.CheckBoxMessialOcclusion.Name = "CheckBoxMessialOcclusion";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxMessialOcclusion, true);
            this.CheckBoxMessialOcclusion.Size = new System.Drawing.Size(152, 16);
            this.CheckBoxMessialOcclusion.TabIndex = 9;
            this.CheckBoxMessialOcclusion.Text = "Mesial okkl";
            this.CheckBoxMessialOcclusion.UseVisualStyleBackColor = false;
            // 
            // CheckBoxDistalOcclusion
            // 
            this.CheckBoxDistalOcclusion.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxDistalOcclusion.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxDistalOcclusion.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxDistalOcclusion.Location = new System.Drawing.Point(9, 182);
            this.CheckBoxDistalOcclusion.Name = "CheckBoxDistalOcclusion";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxDistalOcclusion, true);
            this.CheckBoxDistalOcclusion.Size = new System.Drawing.Size(152, 16);
            this.CheckBoxDistalOcclusion.TabIndex = 8;
            this.CheckBoxDistalOcclusion.Text = "Distal okkl";
            this.CheckBoxDistalOcclusion.UseVisualStyleBackColor = false;
            // 
            // CheckBoxOpenBite
            // 
            this.CheckBoxOpenBite.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxOpenBite.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxOpenBite.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxOpenBite.Location = new System.Drawing.Point(9, 158);
            this.CheckBoxOpenBite.Name = "CheckBoxOpenBite";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxOpenBite, true);
            this.CheckBoxOpenBite.Size = new System.Drawing.Size(152, 16);
            this.CheckBoxOpenBite.TabIndex = 7;
            this.CheckBoxOpenBite.Text = "Åbent bid";
            this.CheckBoxOpenBite.UseVisualStyleBackColor = false;
            // 
            // CheckBoxDeepBite
            // 
            this.CheckBoxDeepBite.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxDeepBite.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxDeepBite.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxDeepBite.Location = new System.Drawing.Point(9, 142);
            this.CheckBoxDeepBite.Name = "CheckBoxDeepBite";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxDeepBite, true);
            this.CheckBoxDeepBite.Size = new System.Drawing.Size(152, 16);
            this.CheckBoxDeepBite.TabIndex = 6;
            this.CheckBoxDeepBite.Text = "Dybt bid";
            this.CheckBoxDeepBite.UseVisualStyleBackColor = false;
            // 
            // CheckBoxMandibularOverbite
            // 
            this.CheckBoxMandibularOverbite.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxMandibularOverbite.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxMandibularOverbite.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxMandibularOverbite.Location = new System.Drawing.Point(9, 118);
            this.CheckBoxMandibularOverbite.Name = "CheckBoxMandibularOverbite";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxMandibularOverbite, true);
            this.CheckBoxMandibularOverbite.Size = new System.Drawing.Size(152, 16);
            this.CheckBoxMandibularOverbite.TabIndex = 5;
            this.CheckBoxMandibularOverbite.Text = "Mandibulært. ob";
            this.CheckBoxMandibularOverbite.UseVisualStyleBackColor = false;
            // 
            // CheckBoxExtremeMaxibularOverbite
            // 
            this.CheckBoxExtremeMaxibularOverbite.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxExtremeMaxibularOverbite.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxExtremeMaxibularOverbite.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxExtremeMaxibularOverbite.Location = new System.Drawing.Point(9, 102);
            this.CheckBoxExtremeMaxibularOverbite.Name = "CheckBoxExtremeMaxibularOverbite";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxExtremeMaxibularOverbite, true);
            this.CheckBoxExtremeMaxibularOverbite.Size = new System.Drawing.Size(152, 16);
            this.CheckBoxExtremeMaxibularOverbite.TabIndex = 4;
            this.CheckBoxExtremeMaxibularOverbite.Text = "Ekstrem maks.ob";
            this.CheckBoxExtremeMaxibularOverbite.UseVisualStyleBackColor = false;
            // 
            // CheckBoxInverted
            // 
            this.CheckBoxInverted.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxInverted.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxInverted.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxInverted.Location = new System.Drawing.Point(9, 78);
            this.CheckBoxInverted.Name = "CheckBoxInverted";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxInverted, true);
            this.CheckBoxInverted.Size = new System.Drawing.Size(152, 16);
            this.CheckBoxInverted.TabIndex = 3;
            this.CheckBoxInverted.Text = "Invertering";
            this.CheckBoxInverted.UseVisualStyleBackColor = false;
            // 
            // CheckBoxKipning
            // 
            this.CheckBoxKipning.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxKipning.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxKipning.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxKipning.Location = new System.Drawing.Point(9, 62);
            this.CheckBoxKipning.Name = "CheckBoxKipning";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxKipning, true);
            this.CheckBoxKipning.Size = new System.Drawing.Size(152, 16);
            this.CheckBoxKipning.TabIndex = 2;
            this.CheckBoxKipning.Text = "Kipning";
            this.CheckBoxKipning.UseVisualStyleBackColor = false;
            // 
            // CheckBoxRotation
            // 
            this.CheckBoxRotation.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxRotation.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxRotation.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxRotation.Location = new System.Drawing.Point(9, 38);
            this.CheckBoxRotation.Name = "CheckBoxRotation";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxRotation, true);
            this.CheckBoxRotation.Size = new System.Drawing.Size(152, 16);
            this.CheckBoxRotation.TabIndex = 1;
            this.CheckBoxRotation.Text = "Rotation";
            this.CheckBoxRotation.UseVisualStyleBackColor = false;
            // 
            // CheckBoxEruption
            // 
            this.CheckBoxEruption.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxEruption.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxEruption.Font = new System.Drawing.Font("Verdana", 8F);
            this.CheckBoxEruption.Location = new System.Drawing.Point(9, 22);
            this.CheckBoxEruption.Name = "CheckBoxEruption";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxEruption, true);
            this.CheckBoxEruption.Size = new System.Drawing.Size(152, 16);
            this.CheckBoxEruption.TabIndex = 0;
            this.CheckBoxEruption.Text = "Eruptionsafv";
            this.CheckBoxEruption.UseVisualStyleBackColor = false;
            // 
            // checkBoxJournalCollateScorRegistrations
            // 
            this.checkBoxJournalCollateScorRegistrations.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.checkBoxJournalCollateScorRegistrations.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxJournalCollateScorRegistrations.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxJournalCollateScorRegistrations.Font = new System.Drawing.Font("Verdana", 8F);
            this.checkBoxJournalCollateScorRegistrations.Location = new System.Drawing.Point(9, 102);
            this.checkBoxJournalCollateScorRegistrations.Name = "checkBoxJournalCollateScorRegistrations";
            this.checkBoxJournalCollateScorRegistrations.Size = new System.Drawing.Size(399, 22);
            this.checkBoxJournalCollateScorRegistrations.TabIndex = 28;
            this.checkBoxJournalCollateScorRegistrations.Text = "O&verfør SCOR-kode 0 værdier til én enkelt kontinuationslinie";
            this.checkBoxJournalCollateScorRegistrations.UseVisualStyleBackColor = false;
            // 
            // PanelLow
            // 
            this.PanelLow.Controls.Add(this.PanelSchemas);
            this.PanelLow.Controls.Add(this.PanelBottomRight);
            this.PanelLow.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PanelLow.Location = new System.Drawing.Point(0, 0);
            this.PanelLow.Name = "PanelLow";
            this.PanelLow.Size = new System.Drawing.Size(896, 419);
            this.PanelLow.TabIndex = 51;
            // 
            // PanelSchemas
            // 
            this.PanelSchemas.BackColor = System.Drawing.Color.Transparent;
            this.PanelSchemas.Controls.Add(this.GroupBoxGingiv);
            this.PanelSchemas.Controls.Add(this.GroupBoxSchemaLower);
            this.PanelSchemas.Controls.Add(this.GroupBoxSchemaUpper);
            this.PanelSchemas.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PanelSchemas.Font = new System.Drawing.Font("Verdana", 8F);
            this.PanelSchemas.Location = new System.Drawing.Point(0, 0);
            this.PanelSchemas.Name = "PanelSchemas";
            this.PanelSchemas.Size = new System.Drawing.Size(480, 419);
            this.PanelSchemas.TabIndex = 30;
            // 
            // GroupBoxGingiv
            // 
            this.GroupBoxGingiv.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.GroupBoxGingiv.Controls.Add(this.PanelGingivGrid3);
            this.GroupBoxGingiv.Controls.Add(this.PanelGingivGrid2);
            this.GroupBoxGingiv.Controls.Add(this.PanelGingivGrid4);
            this.GroupBoxGingiv.Controls.Add(this.PanelGingivGrid1);
            this.GroupBoxGingiv.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GroupBoxGingiv.Location = new System.Drawing.Point(1, 260);
            this.GroupBoxGingiv.Name = "GroupBoxGingiv";
            this.GroupBoxGingiv.Size = new System.Drawing.Size(478, 159);
            this.GroupBoxGingiv.TabIndex = 30;
            this.GroupBoxGingiv.TabStop = false;
            this.GroupBoxGingiv.Text = "G&ingiv. og Marg.";
            // 
            // PanelGingivGrid3
            // 
            this.PanelGingivGrid3.Location = new System.Drawing.Point(243, 27);
            this.PanelGingivGrid3.Name = "PanelGingivGrid3";
            this.PanelGingivGrid3.Size = new System.Drawing.Size(112, 56);
            this.PanelGingivGrid3.TabIndex = 3;
            // 
            // PanelGingivGrid2
            // 
            this.PanelGingivGrid2.Location = new System.Drawing.Point(124, 27);
            this.PanelGingivGrid2.Name = "PanelGingivGrid2";
            this.PanelGingivGrid2.Size = new System.Drawing.Size(112, 56);
            this.PanelGingivGrid2.TabIndex = 2;
            // 
            // PanelGingivGrid4
            // 
            this.PanelGingivGrid4.Location = new System.Drawing.Point(362, 27);
            this.PanelGingivGrid4.Name = "PanelGingivGrid4";
            this.PanelGingivGrid4.Size = new System.Drawing.Size(112, 56);
            this.PanelGingivGrid4.TabIndex = 4;
            // 
            // PanelGingivGrid1
            // 
            this.PanelGingivGrid1.Location = new System.Drawing.Point(5, 27);
            this.PanelGingivGrid1.Name = "PanelGingivGrid1";
            this.PanelGingivGrid1.Size = new System.Drawing.Size(112, 56);
            this.PanelGingivGrid1.TabIndex = 1;
            // 
            // GroupBoxSchemaLower
            // 
            this.GroupBoxSchemaLower.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.GroupBoxSchemaLower.Controls.Add(this.PanelSchemaLower);
            this.GroupBoxSchemaLower.Dock = System.Windows.Forms.DockStyle.Top;
            this.GroupBoxSchemaLower.Location = new System.Drawing.Point(1, 130);
            this.GroupBoxSchemaLower.Name = "GroupBoxSchemaLower";
            this.GroupBoxSchemaLower.Size = new System.Drawing.Size(478, 150);
            this.GroupBoxSchemaLower.TabIndex = 20;
            this.GroupBoxSchemaLower.TabStop = false;
            this.GroupBoxSchemaLower.Text = "&Underkæbe";
            // 
            // PanelSchemaLower
            // 
            this.PanelSchemaLower.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PanelSchemaLower.Location = new System.Drawing.Point(4, 19);
            this.PanelSchemaLower.Name = "PanelSchemaLower";
            this.PanelSchemaLower.Size = new System.Drawing.Size(470, 125);
            this.PanelSchemaLower.TabIndex = 0;
            // 
            // GroupBoxSchemaUpper
            // 
            this.GroupBoxSchemaUpper.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.GroupBoxSchemaUpper.Controls.Add(this.PanelSchemaUpper);
            this.GroupBoxSchemaUpper.Dock = System.Windows.Forms.DockStyle.Top;
            this.GroupBoxSchemaUpper.Location = new System.Drawing.Point(1, 0);
            this.GroupBoxSchemaUpper.Name = "GroupBoxSchemaUpper";
            this.GroupBoxSchemaUpper.Size = new System.Drawing.Size(478, 150);
            this.GroupBoxSchemaUpper.TabIndex = 10;
            this.GroupBoxSchemaUpper.TabStop = false;
            this.GroupBoxSchemaUpper.Text = "Ov&erkæbe";
            // 
            // PanelSchemaUpper
            // 
            this.PanelSchemaUpper.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PanelSchemaUpper.Location = new System.Drawing.Point(4, 19);
            this.PanelSchemaUpper.Name = "PanelSchemaUpper";
            this.PanelSchemaUpper.Size = new System.Drawing.Size(470, 125);
            this.PanelSchemaUpper.TabIndex = 0;
            // 
            // PanelBottomRight
            // 
            this.PanelBottomRight.BackColor = System.Drawing.Color.Transparent;
            this.PanelBottomRight.Controls.Add(this.GroupBoxStat);
            this.PanelBottomRight.Controls.Add(this.GroupBoxToothPlaceErrors);
            this.PanelBottomRight.Dock = System.Windows.Forms.DockStyle.Right;
            this.PanelBottomRight.Font = new System.Drawing.Font("Verdana", 8F);
            this.PanelBottomRight.Location = new System.Drawing.Point(480, 0);
            this.PanelBottomRight.Name = "PanelBottomRight";
            this.PanelBottomRight.Size = new System.Drawing.Size(416, 419);
            this.PanelBottomRight.TabIndex = 31;
            // 
            // GroupBoxStat
            // 
            this.GroupBoxStat.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.GroupBoxStat.Controls.Add(this.checkBoxJournalCollateScorRegistrations);
            this.GroupBoxStat.Controls.Add(this.buttonTransfer);
            this.GroupBoxStat.Controls.Add(this.buttonRegister);
            this.GroupBoxStat.Controls.Add(this.TextBoxStat4);
            this.GroupBoxStat.Controls.Add(this.TextBoxStat3);
            this.GroupBoxStat.Controls.Add(this.TextBoxStat2);
            this.GroupBoxStat.Controls.Add(this.ButtonCreateSCOREntry);
            this.GroupBoxStat.Controls.Add(this.TextBoxStat1);
            this.GroupBoxStat.Controls.Add(this.Label5);
            this.GroupBoxStat.Controls.Add(this.TextBoxDisp);
            this.GroupBoxStat.Controls.Add(this.Label4);
            this.GroupBoxStat.Controls.Add(this.TextBoxVar);
            this.GroupBoxStat.Controls.Add(this.Label3);
            this.GroupBoxStat.Controls.Add(this.ButtonSCORFromContinuation);
            this.GroupBoxStat.Controls.Add(this.Label1);
            this.GroupBoxStat.Controls.Add(this.LabelSCOR);
            this.GroupBoxStat.Dock = System.Windows.Forms.DockStyle.Fill;
            this.GroupBoxStat.Location = new System.Drawing.Point(1, 260);
            this.GroupBoxStat.Name = "GroupBoxStat";
            this.GroupBoxStat.Size = new System.Drawing.Size(414, 159);
            this.GroupBoxStat.TabIndex = 50;
            this.GroupBoxStat.TabStop = false;
            this.GroupBoxStat.Text = "&Statistik felter";
            // 
            // buttonTransfer
            // 
            this.buttonTransfer.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonTransfer.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.buttonTransfer.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonTransfer.Location = new System.Drawing.Point(277, 130);
            this.buttonTransfer.Name = "buttonTransfer";
            this.buttonTransfer.Size = new System.Drawing.Size(132, 20);
            this.buttonTransfer.TabIndex = 27;
            this.buttonTransfer.Text = "&Overfør";
            this.buttonTransfer.UseVisualStyleBackColor = false;
            // 
            // buttonRegister
            // 
            this.buttonRegister.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonRegister.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.buttonRegister.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonRegister.Location = new System.Drawing.Point(139, 130);
            this.buttonRegister.Name = "buttonRegister";
            this.buttonRegister.Size = new System.Drawing.Size(132, 20);
            this.buttonRegister.TabIndex = 26;
            this.buttonRegister.Text = "&Registrer";
            this.buttonRegister.UseVisualStyleBackColor = false;
            // 
            // ButtonCreateSCOREntry
            // 
            this.ButtonCreateSCOREntry.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.ButtonCreateSCOREntry.DialogResult = System.Windows.Forms.DialogResult.None;
            this.ButtonCreateSCOREntry.Location = new System.Drawing.Point(277, 24);
            this.ButtonCreateSCOREntry.Name = "ButtonCreateSCOREntry";
            this.ButtonCreateSCOREntry.Size = new System.Drawing.Size(130, 20);
            this.ButtonCreateSCOREntry.TabIndex = 8;
            this.ButtonCreateSCOREntry.Text = "Ind&beret";
            this.ButtonCreateSCOREntry.UseVisualStyleBackColor = false;
            this.ButtonCreateSCOREntry.Click += new System.EventHandler(this.ButtonCreateSCOREntry_Click);
            // 
            // Label5
            // 
            this.Label5.BackColor = System.Drawing.Color.Transparent;
            this.Label5.Font = new System.Drawing.Font("Verdana", 8F);
            this.Label5.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.Label5.Location = new System.Drawing.Point(168, 40);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(69, 16);
            this.Label5.TabIndex = 7;
            this.Label5.Text = "Statistik";
            // 
            // Label4
            // 
            this.Label4.BackColor = System.Drawing.Color.Transparent;
            this.Label4.Font = new System.Drawing.Font("Verdana", 8F);
            this.Label4.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.Label4.Location = new System.Drawing.Point(96, 40);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(69, 16);
            this.Label4.TabIndex = 4;
            this.Label4.Text = "Disp.kode";
            // 
            // TextBoxVar
            // 
            this.TextBoxVar.Font = new System.Drawing.Font("Verdana", 8F);
            this.TextBoxVar.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.TextBoxVar.Location = new System.Drawing.Point(8, 56);
            this.TextBoxVar.MaxLength = 2;
            this.TextBoxVar.Name = "TextBoxVar";
            this.TextBoxVar.Size = new System.Drawing.Size(32, 20);
            this.TextBoxVar.TabIndex = 1;
            // 
            // Label3
            // 
            this.Label3.BackColor = System.Drawing.Color.Transparent;
            this.Label3.Font = new System.Drawing.Font("Verdana", 8F);
            this.Label3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.Label3.Location = new System.Drawing.Point(8, 40);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(69, 16);
            this.Label3.TabIndex = 1;
            this.Label3.Text = "Var.";
            // 
            // ButtonSCORFromContinuation
            // 
            this.ButtonSCORFromContinuation.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.ButtonSCORFromContinuation.DialogResult = System.Windows.Forms.DialogResult.None;
            this.ButtonSCORFromContinuation.Location = new System.Drawing.Point(277, 56);
            this.ButtonSCORFromContinuation.Name = "ButtonSCORFromContinuation";
            this.ButtonSCORFromContinuation.Size = new System.Drawing.Size(132, 20);
            this.ButtonSCORFromContinuation.TabIndex = 20;
            this.ButtonSCORFromContinuation.Text = "&Hent fra kontinuation";
            this.ButtonSCORFromContinuation.UseVisualStyleBackColor = false;
            this.ButtonSCORFromContinuation.Click += new System.EventHandler(this.ButtonSCORFromContinuation_Click);
            // 
            // Label1
            // 
            this.Label1.BackColor = System.Drawing.Color.Transparent;
            this.Label1.Font = new System.Drawing.Font("Verdana", 8F);
            this.Label1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.Label1.Location = new System.Drawing.Point(8, 24);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(104, 16);
            this.Label1.TabIndex = 24;
            this.Label1.Text = "Sidst indberettet:";
            // 
            // LabelSCOR
            // 
            this.LabelSCOR.BackColor = System.Drawing.Color.Transparent;
            this.LabelSCOR.Font = new System.Drawing.Font("Verdana", 8F);
            this.LabelSCOR.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.LabelSCOR.Location = new System.Drawing.Point(120, 24);
            this.LabelSCOR.Name = "LabelSCOR";
            this.LabelSCOR.Size = new System.Drawing.Size(112, 16);
            this.LabelSCOR.TabIndex = 25;
            // 
            // GroupBoxToothPlaceErrors
            // 
            this.GroupBoxToothPlaceErrors.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.GroupBoxToothPlaceErrors.Controls.Add(this.TextBoxORNeeds);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.LabelORNeeds);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxOligodontia);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxHypodontia);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxDiastemaMediale);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxOralHabbits);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxExtremeSpaceSurplusLowerjaw);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxExtremeSpaceSurplusUpperjaw);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxExtremeSpaceProblemsLowerjaw);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxExtremeSpaceProblemUpperjaw);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxForcefulDisplacement);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxMiddleLineDisplacement);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxScissorBite);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxCrossBite);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxMessialOcclusion);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxDistalOcclusion);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxOpenBite);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxDeepBite);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxMandibularOverbite);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxExtremeMaxibularOverbite);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxInverted);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxKipning);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxRotation);
            this.GroupBoxToothPlaceErrors.Controls.Add(this.CheckBoxEruption);
            this.GroupBoxToothPlaceErrors.Dock = System.Windows.Forms.DockStyle.Top;
            this.GroupBoxToothPlaceErrors.Location = new System.Drawing.Point(1, 0);
            this.GroupBoxToothPlaceErrors.Name = "GroupBoxToothPlaceErrors";
            this.GroupBoxToothPlaceErrors.Size = new System.Drawing.Size(414, 280);
            this.GroupBoxToothPlaceErrors.TabIndex = 40;
            this.GroupBoxToothPlaceErrors.TabStop = false;
            this.GroupBoxToothPlaceErrors.Text = "T&andstillingsfejl m.v.";
            // 
            // LabelORNeeds
            // 
            this.LabelORNeeds.BackColor = System.Drawing.Color.Transparent;
            this.LabelORNeeds.Font = new System.Drawing.Font("Verdana", 8F);
            this.LabelORNeeds.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.LabelORNeeds.Location = new System.Drawing.Point(203, 232);
            this.LabelORNeeds.Name = "LabelORNeeds";
            this.LabelORNeeds.Size = new System.Drawing.Size(69, 16);
            this.LabelORNeeds.TabIndex = 22;
            this.LabelORNeeds.Text = "OR behov";
            // 
            // SCORSchemaControl
            // 
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.Controls.Add(this.PanelLow);
            this.Name = "SCORSchemaControl";
            this.Size = new System.Drawing.Size(896, 419);
            this.PanelLow.ResumeLayout(false);
            this.PanelSchemas.ResumeLayout(false);
            this.GroupBoxGingiv.ResumeLayout(false);
            this.GroupBoxSchemaLower.ResumeLayout(false);
            this.GroupBoxSchemaUpper.ResumeLayout(false);
            this.PanelBottomRight.ResumeLayout(false);
            this.GroupBoxStat.ResumeLayout(false);
            this.GroupBoxStat.PerformLayout();
            this.GroupBoxToothPlaceErrors.ResumeLayout(false);
            this.GroupBoxToothPlaceErrors.PerformLayout();
            this.ResumeLayout(false);

		}

		#endregion ###  Designer

		// ReSharper restore UnusedMember.Local
		// ReSharper restore InconsistentNaming
		
		#region ###  Properties

		public PrireRel.Interfaces.IPatient Patient
		{
			// Plain backing-field access; no check is made on set.
			get { return _Patient; }
			set { _Patient = value; }
		}

		#endregion

		#region ###  Events

		/// <summary>
		/// RetrieveSCORFromContinuation is raised by the continuation button. CreateSCOREntry is
		/// invoked from ButtonCreateSCOREntry_Click once the OR-needs text has passed validation.
		/// </summary>
		public event EventHandler RetrieveSCORFromContinuation;
		public event EventHandler CreateSCOREntry;

        /// <summary>
        /// Raises the event only when a handler is attached, passing the button as sender.
        /// </summary>
        private void OnRetrieveSCORFromContinuation(object sender, EventArgs e)
        {
            if (RetrieveSCORFromContinuation != null)
            { RetrieveSCORFromContinuation(sender, e); }
        }

        private void ButtonSCORFromContinuation_Click(object sender, EventArgs e)
        {
            // Edit mode is off while subscribers run, so grid values they load do not trigger row
            // blanking. It is turned back on right after the handlers return.
            SCOREditMode = false;
            OnRetrieveSCORFromContinuation(sender, e);
            SCOREditMode = true;
        }

        #endregion
		
		#region ### Public(assembly) Methods


        /// <summary>
        /// Copies the four optional text areas into the data object without any validation;
        /// setOptionalBoxes does the reverse.
        /// </summary>
        internal void GenerateLinesFromOptionalBoxes(SCORSchemaDataObject dataObj)
        {
            dataObj.Variable = TextBoxVar.Text;
            // PadLeft(1, ' ') turns an empty box into one space, and each box has MaxLength 1, so
            // typed input gives a four-character string. For example, Stat1 "3", Stat3 "5" and the
            // others empty give "3 5 ".
            dataObj.Statistics = TextBoxStat1.Text.PadLeft(1, ' ') + TextBoxStat2.Text.PadLeft(1, ' ') + TextBoxStat3.Text.PadLeft(1, ' ') + TextBoxStat4.Text.PadLeft(1, ' ');
            dataObj.DispCode = TextBoxDisp.Text;
            dataObj.OrNecessary = TextBoxORNeeds.Text;
        }		

        
        /// <summary>
        /// The three mutually exclusive pairs are checked before anything is written, so a false
        /// return from them leaves dataObj untouched. The Disp/Var check comes after the checkbox
        /// values are copied, so that false return leaves them already set. Each failure shows a
        /// message box first.
        /// </summary>
        internal bool GenerateLinesFromCheckBoxes(SCORSchemaDataObject dataObj)
        {
            // Check if incompatible check marks are checked----------------------
            if (CheckBoxInverted.Checked && CheckBoxMandibularOverbite.Checked)
            {
                MessageBox.Show("Der må ikke være samtidig forekomst af Invertering og Mand. overbid.");
                return false;
            }

            if (CheckBoxExtremeMaxibularOverbite.Checked && CheckBoxMandibularOverbite.Checked)
            {
                MessageBox.Show("Der må ikke være samtidig forekomst af Ekstrem maks. overbid og Mand. overbid.");
                return false;
            }

            if (CheckBoxDeepBite.Checked && CheckBoxOpenBite.Checked)
            {
                MessageBox.Show("Der må ikke være samtidig forekomst af Dybt bid og Åbent bid.");
                return false;
            }
            //----------------------------------------------------------------
            dataObj.EruptionAnomaly = CheckBoxEruption.Checked;
            dataObj.Rotation = CheckBoxRotation.Checked;
            dataObj.Kipning = CheckBoxKipning.Checked;
            dataObj.Inverted = CheckBoxInverted.Checked;
            dataObj.ExtremeMaxibularOverbite = CheckBoxExtremeMaxibularOverbite.Checked;
            dataObj.MandibularOverbite = CheckBoxMandibularOverbite.Checked;
            dataObj.DeepBite = CheckBoxDeepBite.Checked;
            dataObj.OpenBite = CheckBoxOpenBite.Checked;
            dataObj.DistalOcclusion = CheckBoxDistalOcclusion.Checked;
            dataObj.MessialOcclusion = CheckBoxMessialOcclusion.Checked;
            dataObj.CrossBite = CheckBoxCrossBite.Checked;
            dataObj.ScissorBite = CheckBoxScissorBite.Checked;
            dataObj.MiddleLineDisplacement = CheckBoxMiddleLineDisplacement.Checked;
            dataObj.ForcefullyDisplayment = CheckBoxForcefulDisplacement.Checked;
            dataObj.ExtremeSpaceProblemsUpperjaw = CheckBoxExtremeSpaceProblemUpperjaw.Checked;
            dataObj.ExtremeSpaceProblemsLowerjaw = CheckBoxExtremeSpaceProblemsLowerjaw.Checked;
            dataObj.ExtremeSpaceSurplusUpperjaw = CheckBoxExtremeSpaceSurplusUpperjaw.Checked;
            dataObj.ExtremeSpaceSurplusLowerjaw = CheckBoxExtremeSpaceSurplusLowerjaw.Checked;
            dataObj.OralHabbits = CheckBoxOralHabbits.Checked;
            dataObj.DiastemaMediale = CheckBoxDiastemaMediale.Checked;
            dataObj.Hypodontia = CheckBoxHypodontia.Checked;
            dataObj.Oligodontia = CheckBoxOligodontia.Checked;

            // A disposable code is accepted only together with a variable code; an empty Disp with
            // any Var passes.
            if (TextBoxDisp.Text.Length > 0 && TextBoxVar.Text.Length == 0)
            {
                MessageBox.Show("Feltet 'Disponibel kode' må kun bruges, hvis feltet 'Variabel kode' er udfyldt.");
                return false;
            }

            return true;

        }


		// Get date of last SCOR registration

		internal void checkLastReg()
		{
			// The last array element is shown as the latest registration, so this depends on
			// FindSCORRegistrations returning them in ascending order. A null or empty result
			// blanks the label.
			JournalSCORRegistrationObject[] latestSCOR = DataManagerFactory.JournalEntryDataManager.FindSCORRegistrations(Patient.EntityId);
			if(latestSCOR != null && latestSCOR.Length>0 )
			{
				JournalSCORRegistrationObject temp = latestSCOR[latestSCOR.Length-1];
				LabelSCOR.Text = temp.RegDate.ToString("dd-MM-yyyy");
			}
			else
			{
				LabelSCOR.Text = "";
			}
		}

        /// <summary>
        /// Validates the OR-needs box before raising CreateSCOREntry. An empty box skips validation
        /// entirely. Non-numeric text makes Convert.ToInt32 throw, which the catch turns into an
        /// error message, and negatives are rejected. A single digit is left-padded, so "7" becomes
        /// "07" before the event is raised.
        /// </summary>
        private void ButtonCreateSCOREntry_Click(object sender, EventArgs e)
        {
            // - check input for OR Behov ----------------
            if (TextBoxORNeeds.Text.Length > 0)
            {
                try
                {
                    int intORNeeds = Convert.ToInt32(TextBoxORNeeds.Text);
                    if (intORNeeds < 0)
                    {
                        MessageBox.Show(this, "OR Behov feltet må kun indeholde tal mellem 00 og 99. SCOR skemaet kan ikke indberettes.", "Fejl i indtastning", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        return;
                    }
                    else
                    {
                        // The box has MaxLength 2, so after padding a valid value is always two
                        // characters.
                        if (TextBoxORNeeds.Text.Length < 2)
                        {
                            TextBoxORNeeds.Text = "0" + TextBoxORNeeds.Text;
                        }
                    }
                }
                catch
                {
                    MessageBox.Show(this, "OR Behov feltet må kun indeholde tal. SCOR skemaet kan ikke indberettes.", "Fejl i indtastning", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }

            }
            //----------------------------------------------

            CreateSCOREntry(sender, e);

        }

		/// <summary>
		/// Reverse of GenerateLinesFromOptionalBoxes: Var, Disp and OR needs are copied directly,
		/// and Statistics is split into the four single-character boxes.
		/// </summary>
		internal void setOptionalBoxes(SCORSchemaDataObject dataObj)
		{
			TextBoxVar.Text = dataObj.Variable;
			// A null Statistics becomes "" through ??. PadLeft(4) then guarantees at least four
			// characters, so the Substring calls cannot run past the end. Shorter values land in
			// the rightmost boxes: "12" becomes "  12", giving Stat3 "1" and Stat4 "2". Beyond
			// four characters only the first four are used.
			string temp = (Convert.ToString(dataObj.Statistics) ?? "").PadLeft(4);
			TextBoxStat1.Text = temp.Substring(0, 1).Trim();
			TextBoxStat2.Text = temp.Substring(1, 1).Trim();
			TextBoxStat3.Text = temp.Substring(2, 1).Trim();
			TextBoxStat4.Text = temp.Substring(3, 1).Trim();
			TextBoxDisp.Text = dataObj.DispCode;
            TextBoxORNeeds.Text = dataObj.OrNecessary;
		}


		/// <summary>
		/// Mirrors the assignments in GenerateLinesFromCheckBoxes but applies none of its
		/// exclusivity checks, so stored conflicting pairs are shown as they are.
		/// </summary>
		internal void SetCheckMarks(SCORSchemaDataObject dataObj)
		{
			CheckBoxEruption.Checked = dataObj.EruptionAnomaly;
			CheckBoxRotation.Checked = dataObj.Rotation;
			CheckBoxKipning.Checked = dataObj.Kipning;
			CheckBoxInverted.Checked = dataObj.Inverted;
			CheckBoxExtremeMaxibularOverbite.Checked = dataObj.ExtremeMaxibularOverbite;
			CheckBoxMandibularOverbite.Checked = dataObj.MandibularOverbite;
			CheckBoxDeepBite.Checked = dataObj.DeepBite;
			CheckBoxOpenBite.Checked = dataObj.OpenBite;
			CheckBoxDistalOcclusion.Checked = dataObj.DistalOcclusion;
			CheckBoxMessialOcclusion.Checked = dataObj.MessialOcclusion;
			CheckBoxCrossBite.Checked = dataObj.CrossBite;
			CheckBoxScissorBite.Checked = dataObj.ScissorBite;
			CheckBoxMiddleLineDisplacement.Checked = dataObj.MiddleLineDisplacement;
			CheckBoxForcefulDisplacement.Checked = dataObj.ForcefullyDisplayment;
			CheckBoxExtremeSpaceProblemUpperjaw.Checked = dataObj.ExtremeSpaceProblemsUpperjaw;
			CheckBoxExtremeSpaceProblemsLowerjaw.Checked = dataObj.ExtremeSpaceProblemsLowerjaw;
			CheckBoxExtremeSpaceSurplusUpperjaw.Checked = dataObj.ExtremeSpaceSurplusUpperjaw;
			CheckBoxExtremeSpaceSurplusLowerjaw.Checked = dataObj.ExtremeSpaceSurplusLowerjaw;
			CheckBoxOralHabbits.Checked = dataObj.OralHabbits;
			CheckBoxDiastemaMediale.Checked = dataObj.DiastemaMediale;
			CheckBoxHypodontia.Checked = dataObj.Hypodontia;
			CheckBoxOligodontia.Checked = dataObj.Oligodontia;

		}


		/// <summary>
		/// Only the report and fetch-from-continuation buttons are hidden; Register and Transfer
		/// stay visible.
		/// </summary>
		public void HideButtons()
		{
			ButtonCreateSCOREntry.Hide();
			ButtonSCORFromContinuation.Hide();
		}

		/// <summary>
		/// Called by FillGrid before loading. The statistics and OR text boxes are left unchanged.
		/// </summary>
		private void ClearCheckMarks()
		{
			// Clear check marks -------------------------------------------------------
			CheckBoxEruption.Checked = false;
			CheckBoxRotation.Checked = false;
			CheckBoxKipning.Checked = false;
			CheckBoxInverted.Checked = false;
			CheckBoxExtremeMaxibularOverbite.Checked = false;
			CheckBoxMandibularOverbite.Checked = false;
			CheckBoxDeepBite.Checked = false;
			CheckBoxOpenBite.Checked = false;
			CheckBoxDistalOcclusion.Checked = false;
			CheckBoxMessialOcclusion.Checked = false;
			CheckBoxCrossBite.Checked = false;
			CheckBoxScissorBite.Checked = false;
			CheckBoxMiddleLineDisplacement.Checked = false;
			CheckBoxForcefulDisplacement.Checked = false;
			CheckBoxExtremeSpaceProblemUpperjaw.Checked = false;
			CheckBoxExtremeSpaceProblemsLowerjaw.Checked = false;
			CheckBoxExtremeSpaceSurplusUpperjaw.Checked = false;
			CheckBoxExtremeSpaceSurplusLowerjaw.Checked = false;
			CheckBoxOralHabbits.Checked = false;
			CheckBoxDiastemaMediale.Checked = false;
			CheckBoxHypodontia.Checked = false;
			CheckBoxOligodontia.Checked = false;
			//--------------------------------------------------------------------------

		}

		/// <summary>
		/// Maps three-letter keys to values. The 22 checkbox keys hold "X" when checked and null
		/// otherwise, while the seven text-box keys hold the raw box text, which may be empty.
		/// </summary>
		public Hashtable GetOrtoAndStatMap()
		{
			Hashtable result = new Hashtable
				{
					{"ERU", GetOrtoValFromBoolean(CheckBoxEruption.Checked)},
					{"ROT", GetOrtoValFromBoolean(CheckBoxRotation.Checked)},
					{"KIP", GetOrtoValFromBoolean(CheckBoxKipning.Checked)},
					{"INV", GetOrtoValFromBoolean(CheckBoxInverted.Checked)},
					{"EXA", GetOrtoValFromBoolean(CheckBoxExtremeMaxibularOverbite.Checked)},
					{"MOB", GetOrtoValFromBoolean(CheckBoxMandibularOverbite.Checked)},
					{"DYB", GetOrtoValFromBoolean(CheckBoxDeepBite.Checked)},
					{"AAB", GetOrtoValFromBoolean(CheckBoxOpenBite.Checked)},
					{"DIO", GetOrtoValFromBoolean(CheckBoxDistalOcclusion.Checked)},
					{"MEO", GetOrtoValFromBoolean(CheckBoxMessialOcclusion.Checked)},
					{"KRB", GetOrtoValFromBoolean(CheckBoxCrossBite.Checked)},
					{"SKB", GetOrtoValFromBoolean(CheckBoxScissorBite.Checked)},
					{"MLF", GetOrtoValFromBoolean(CheckBoxMiddleLineDisplacement.Checked)},
					{"TVF", GetOrtoValFromBoolean(CheckBoxForcefulDisplacement.Checked)},
					{"TSO", GetOrtoValFromBoolean(CheckBoxExtremeSpaceProblemUpperjaw.Checked)},
					{"TSU", GetOrtoValFromBoolean(CheckBoxExtremeSpaceProblemsLowerjaw.Checked)},
					{"SSO", GetOrtoValFromBoolean(CheckBoxExtremeSpaceSurplusUpperjaw.Checked)},
					{"SSU", GetOrtoValFromBoolean(CheckBoxExtremeSpaceSurplusLowerjaw.Checked)},
					{"ORV", GetOrtoValFromBoolean(CheckBoxOralHabbits.Checked)},
					{"DIM", GetOrtoValFromBoolean(CheckBoxDiastemaMediale.Checked)},
					{"FUS", GetOrtoValFromBoolean(CheckBoxHypodontia.Checked)},
					{"FUK", GetOrtoValFromBoolean(CheckBoxOligodontia.Checked)},
					{"ORB", TextBoxORNeeds.Text},
					{"VAR", TextBoxVar.Text},
					{"DIK", TextBoxDisp.Text},
					{"ST1", TextBoxStat1.Text},
					{"ST2", TextBoxStat2.Text},
					{"ST3", TextBoxStat3.Text},
					{"ST4", TextBoxStat4.Text}
				};
			return result;
		}
		
		/// <summary>
		/// Unchecked findings give null rather than an empty string, so map consumers see a missing
		/// value.
		/// </summary>
		private string GetOrtoValFromBoolean(bool val)
		{
			if (val)
				return "X";
			else
				return null;
		}


		#endregion ### Public(assembly) Methods
		
		#region ###  Private Methods

		/// <summary>
		/// Gets called when content of GUI watcher has changed.
		/// It is subscribed to child grid.
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void guiWatcher1_ContentChanged(object sender, EventArgs e)
		{
            // Re-raised with this control as sender and null event args, so listeners cannot tell
            // which grid changed.
            if (ControlChanged != null) { ControlChanged(this, null); }
		}
		#region ###  Fill Grids

		/// <summary>
		/// Loads a stored schema. Change bits are cleared both before and after filling, so the
		/// load is not counted as a user edit, and the checkboxes are reset. The statistics boxes
		/// and grid contents are not cleared here; the caller handles them, for example through
		/// ClearGrids.
		/// </summary>
		internal void FillGrid(SCORSchemaDataObject dataObj)
		{
			SCOREditMode = false;	// avoids the statistics fields from being blanked if you change scor-grid 

			ClearChangedBits();
			ClearCheckMarks();
			// Presence must be set before any SCOR code, because SetScorValuesInGrid skips ids
			// that are not yet in teeth. Fallen-out teeth then get an empty row-0 cell.
			SetToothPresentInGrid(dataObj.ToothPresent);
			SetToothFallenOutGrid(dataObj.ToothFallenout);

			// ORDER IS IMPORTANT, IF A CELL IS SET TWICE, SCOR 7 OR 6 FOLLOWING OTHER CODES SHOULD TAKE PRECEDENCE.
            SetScorValuesInGrid(dataObj.ScorCode2, @"2");
            // TakesPrecedence only lets a lower-ranked code replace an existing one, so which code
            // finally sits in one cell does not depend on this order. The order does matter for 6
            // and 7, which also clear rows 3–5 (and row 2 when written in row 1) of their column.
            // Codes 2, d, 1, 0, 9 and 8 written there earlier are erased, while 4, 3 and 5 written
            // later survive.
            SetScorValuesInGrid(dataObj.ScorCodeD, @"d");
            SetScorValuesInGrid(dataObj.ScorCode1, @"1");
            SetScorValuesInGrid(dataObj.ScorCode0, @"0");
            SetScorValuesInGrid(dataObj.ScorCode9, @"9");
            SetScorValuesInGrid(dataObj.ScorCode8, @"8");
            SetScorValuesInGrid(dataObj.ScorCode7, @"7");
            SetScorValuesInGrid(dataObj.ScorCode6, @"6");
            SetScorValuesInGrid(dataObj.ScorCode4, @"4");
            SetScorValuesInGrid(dataObj.ScorCode3, @"3");
            SetScorValuesInGrid(dataObj.ScorCode5, @"5");


			//-------- parodontalGrid

			var listOfAllExtractedTeeth = new ArrayList();
            // Teeth carrying code 7 or 6 are treated as extracted, and their gingiv cells receive
            // "X".
            listOfAllExtractedTeeth.AddRange(dataObj.ScorCode7);
            listOfAllExtractedTeeth.AddRange(dataObj.ScorCode6);

			// - 6+ 2+ 1+ 
            SetGingivMargGrid(dataObj.Gingivitis, listOfAllExtractedTeeth, @"1", 0);
            // Gingivitis ids go to row 0 and marginalis ids to row 1 with marker "1". Within each
            // call the extracted teeth are written afterwards, so their "X" replaces a "1" in the
            // same cell.
            SetGingivMargGrid(dataObj.Marginalis, listOfAllExtractedTeeth, @"1", 1);

			// Cleared again so every cell written during the fill counts as unchanged.
			ClearChangedBits();

			InvalidateGrids();

			SCOREditMode = true;
		}

		/// <summary>
		/// Builds the grids from a continuation schema and uses the previous schema to fill gaps.
		/// ClearGrids runs first, so teeth starts empty. The continuation data is then written
		/// without conditions, and the previous schema only with onlyIfEmpty true. Checkboxes and
		/// text boxes are not touched.
		/// </summary>
		internal void FillGridFromKontinuation(SCORSchemaDataObject scorSchemaFromContinuation,
		                                       SCORSchemaDataObject lastScorSchema)
		{
            SCOREditMode = false;
            ClearChangedBits();
			ClearGrids();

			SetToothPresentInGrid(scorSchemaFromContinuation.ToothPresent);
			SetToothFallenOutGrid(scorSchemaFromContinuation.ToothFallenout);
			// Here 6 and 7 are written first. Their row clearing happens before the other codes
			// arrive, so later codes may still fill rows 3–5 of that column, although none can
			// replace the 6 or 7 cell itself.
			SetScorValuesInGrid(scorSchemaFromContinuation.ScorCode6, @"6");
			SetScorValuesInGrid(scorSchemaFromContinuation.ScorCode7, @"7");
			SetScorValuesInGrid(scorSchemaFromContinuation.ScorCode1, @"1");
			SetScorValuesInGrid(scorSchemaFromContinuation.ScorCode2, @"2");
			SetScorValuesInGrid(scorSchemaFromContinuation.ScorCodeD, @"d");
			SetScorValuesInGrid(scorSchemaFromContinuation.ScorCode5, @"5");
			SetScorValuesInGrid(scorSchemaFromContinuation.ScorCode4, @"4");
			SetScorValuesInGrid(scorSchemaFromContinuation.ScorCode3, @"3");
			SetScorValuesInGrid(scorSchemaFromContinuation.ScorCode0, @"0");
			SetScorValuesInGrid(scorSchemaFromContinuation.ScorCode8, @"8");
			SetScorValuesInGrid(scorSchemaFromContinuation.ScorCode9, @"9");
			//TO COPE GINGIV VALUES, NOT FROM OTC FORM
			var extractedScor = new ArrayList();
			extractedScor.AddRange(scorSchemaFromContinuation.ScorCode7);
			extractedScor.AddRange(scorSchemaFromContinuation.ScorCode6);
			SetGingivMargGrid(scorSchemaFromContinuation.Gingivitis,extractedScor, @"1",0);
			SetGingivMargGrid(scorSchemaFromContinuation.Marginalis,extractedScor, @"1",1);

			// second data object

			SetToothPresentInGrid(lastScorSchema.ToothPresent, true);
			SetToothFallenOutGrid(lastScorSchema.ToothFallenout, true);
			SetScorValuesInGrid(lastScorSchema.ScorCode6, @"6", true);
			SetScorValuesInGrid(lastScorSchema.ScorCode7, @"7", true);
			SetScorValuesInGrid(lastScorSchema.ScorCode1, @"1", true);
			SetScorValuesInGrid(lastScorSchema.ScorCode2, @"2", true);
			SetScorValuesInGrid(lastScorSchema.ScorCodeD, @"d", true);
			SetScorValuesInGrid(lastScorSchema.ScorCode5, @"5", true);
			SetScorValuesInGrid(lastScorSchema.ScorCode4, @"4", true);
			SetScorValuesInGrid(lastScorSchema.ScorCode3, @"3", true);
			SetScorValuesInGrid(lastScorSchema.ScorCode0, @"0", true);
			SetScorValuesInGrid(lastScorSchema.ScorCode8, @"8", true);
			SetScorValuesInGrid(lastScorSchema.ScorCode9, @"9", true);
            
			// The previous schema's extracted teeth are appended to the same list. The
			// continuation's own "X" cells are already filled and stay as they are under
			// onlyIfEmpty.
			extractedScor.AddRange(lastScorSchema.ScorCode7);
			extractedScor.AddRange(lastScorSchema.ScorCode6);
			SetGingivMargGrid(lastScorSchema.Gingivitis, extractedScor, @"1", 0);
			SetGingivMargGrid(lastScorSchema.Marginalis, extractedScor, @"1", 1);
						

			ClearChangedBits();
			InvalidateGrids();
            SCOREditMode = true;

		}

		/// <summary>
		/// Unconditional form used by FillGrid.
		/// </summary>
		private void SetToothPresentInGrid(ArrayList toothValues)
		{
			SetToothPresentInGrid(toothValues, false);
		}

		/// <summary>
		/// Writes the row-0 presence marker, "1" for a permanent tooth and "0" otherwise. It adds
		/// each written id to teeth, which later gates SCOR codes. With onlyIfEmpty, ids whose
		/// row-0 cell already holds text are skipped entirely, including the teeth.Add.
		/// </summary>
		private void SetToothPresentInGrid(ArrayList toothValues, bool onlyIfEmpty)
		{
			// The list must hold boxed ints; any other element makes the foreach cast throw.
			foreach (int toothId in toothValues)
			{
				int row = 0;
				Grid theGrid = JournalHelper.UpperJawTooth(toothId) ? GridUpper : GridLower;
				int col = JournalHelper.AnatomyIdToGridColumn(toothId);
				if (!onlyIfEmpty || string.IsNullOrEmpty(theGrid.GetCell(col, row).Value))
				{
					if (JournalHelper.PermanentTooth(toothId))
					{
						// When a permanent tooth lands on a column whose row 0 held "0", rows 2–5
						// of that column are cleared to null before "1" is written. Row 1 is kept.
						if (theGrid.GetCell(col, row).Value == "0")
						{
							theGrid.GetCell(col, 2).Value = null;
							theGrid.GetCell(col, 3).Value = null;
							theGrid.GetCell(col, 4).Value = null;
							theGrid.GetCell(col, 5).Value = null;
						}
						theGrid.GetCell(col, row).Value = "1";
					}
					else
						theGrid.GetCell(col, row).Value = "0";

					teeth.Add(toothId);
				}
			}
		}

		/// <summary>
		/// Unconditional form used by FillGrid.
		/// </summary>
		private void SetToothFallenOutGrid(ArrayList toothValues)
		{
			SetToothFallenOutGrid(toothValues, false);
		}

		/// <summary>
		/// Sets the tooth's row-0 cell to an empty string, removing a presence marker written
		/// earlier for the same column. teeth is not changed, so SCOR codes for that id are still
		/// accepted.
		/// </summary>
		private void SetToothFallenOutGrid(ArrayList toothValues, bool onlyIfEmpty)
		{
			foreach (int toothId in toothValues)
			{
				Grid theGrid;
				if (JournalHelper.UpperJawTooth(toothId))
				{
					theGrid = GridUpper;
				}
				else
				{
					theGrid = GridLower;
				}
				int column = JournalHelper.AnatomyIdToGridColumn(toothId);
				int row = 0;
				if (!onlyIfEmpty || string.IsNullOrEmpty(theGrid.GetCell(column, row).Value))
				{
					theGrid.GetCell(column, row).Value = "";
				}
			}
		}

		
		/// <summary>
		/// Unconditional form used by FillGrid.
		/// </summary>
		private void SetGingivMargGrid(ArrayList scorValues, ArrayList ExtractedTeeth, string marker, int GridRow)
		{
			SetGingivMargGrid(scorValues, ExtractedTeeth, marker,GridRow, false);
		}

		/// <summary>
		/// Only the twelve named teeth have gingiv cells, and ids matching none of them are skipped
		/// because applGrid stays null. The first loop writes marker into row GridRow. The second
		/// loop writes "X" for extracted teeth after passing each id through
		/// JournalHelper.LastWholeTooth, then matches it the same way.
		/// </summary>
		private void SetGingivMargGrid(ArrayList scorValues, ArrayList ExtractedTeeth, string marker, int GridRow, bool onlyIfEmpty)
		{
			foreach (int id in scorValues)
			{
				int i = 0; Grid applGrid = null;
				if (id == JournalHelper.CalcAnatomiIdFromToothName("6+")) { applGrid = GridGingiv1; i = 0; }
				else if (id == JournalHelper.CalcAnatomiIdFromToothName("2+")) { applGrid = GridGingiv1; i = 1; }
				else if (id == JournalHelper.CalcAnatomiIdFromToothName("1+")) { applGrid = GridGingiv1; i = 2; }
				else if (id == JournalHelper.CalcAnatomiIdFromToothName("+1")) { applGrid = GridGingiv2; i = 0; }
				else if (id == JournalHelper.CalcAnatomiIdFromToothName("+2")) { applGrid = GridGingiv2; i = 1; }
				else if (id == JournalHelper.CalcAnatomiIdFromToothName("+6")) { applGrid = GridGingiv2; i = 2; }
				else if (id == JournalHelper.CalcAnatomiIdFromToothName("6-")) { applGrid = GridGingiv3; i = 0; }
				else if (id == JournalHelper.CalcAnatomiIdFromToothName("2-")) { applGrid = GridGingiv3; i = 1; }
				else if (id == JournalHelper.CalcAnatomiIdFromToothName("1-")) { applGrid = GridGingiv3; i = 2; }
				else if (id == JournalHelper.CalcAnatomiIdFromToothName("-1")) { applGrid = GridGingiv4; i = 0; }
				else if (id == JournalHelper.CalcAnatomiIdFromToothName("-2")) { applGrid = GridGingiv4; i = 1; }
				else if (id == JournalHelper.CalcAnatomiIdFromToothName("-6")) { applGrid = GridGingiv4; i = 2; }

				// With onlyIfEmpty, an already filled cell keeps its value.
				if (applGrid != null && (!onlyIfEmpty || string.IsNullOrEmpty(applGrid.GetCell(i, GridRow).Value)))
				{
					applGrid.GetCell(i, GridRow).Value = marker;
				}

			}

			// Runs after the marker loop, so without onlyIfEmpty an extracted tooth always ends up
			// as "X" in that row.
			foreach (int id in ExtractedTeeth)
			{
				int i = 0; Grid applGrid = null;
				var firstToothInSplit = JournalHelper.LastWholeTooth(id);
				if (firstToothInSplit == JournalHelper.CalcAnatomiIdFromToothName("6+")) { applGrid = GridGingiv1; i = 0; }
				else if (firstToothInSplit == JournalHelper.CalcAnatomiIdFromToothName("2+")) { applGrid = GridGingiv1; i = 1; }
				else if (firstToothInSplit == JournalHelper.CalcAnatomiIdFromToothName("1+")) { applGrid = GridGingiv1; i = 2; }
				else if (firstToothInSplit == JournalHelper.CalcAnatomiIdFromToothName("+1")) { applGrid = GridGingiv2; i = 0; }
				else if (firstToothInSplit == JournalHelper.CalcAnatomiIdFromToothName("+2")) { applGrid = GridGingiv2; i = 1; }
				else if (firstToothInSplit == JournalHelper.CalcAnatomiIdFromToothName("+6")) { applGrid = GridGingiv2; i = 2; }
				else if (firstToothInSplit == JournalHelper.CalcAnatomiIdFromToothName("6-")) { applGrid = GridGingiv3; i = 0; }
				else if (firstToothInSplit == JournalHelper.CalcAnatomiIdFromToothName("2-")) { applGrid = GridGingiv3; i = 1; }
				else if (firstToothInSplit == JournalHelper.CalcAnatomiIdFromToothName("1-")) { applGrid = GridGingiv3; i = 2; }
				else if (firstToothInSplit == JournalHelper.CalcAnatomiIdFromToothName("-1")) { applGrid = GridGingiv4; i = 0; }
				else if (firstToothInSplit == JournalHelper.CalcAnatomiIdFromToothName("-2")) { applGrid = GridGingiv4; i = 1; }
				else if (firstToothInSplit == JournalHelper.CalcAnatomiIdFromToothName("-6")) { applGrid = GridGingiv4; i = 2; }

				if (applGrid != null && (!onlyIfEmpty || string.IsNullOrEmpty(applGrid.GetCell(i, GridRow).Value)))
				{
					applGrid.GetCell(i, GridRow).Value = "X";
				}
			}
		}

		/// <summary>
		/// Unconditional form used by FillGrid.
		/// </summary>
		private void SetScorValuesInGrid(ArrayList scorValues, string marker)
		{
			SetScorValuesInGrid(scorValues, marker, false);
		}

		/// <summary>
		/// Places one SCOR code for each listed tooth. The row comes from
		/// ScoreLogicHelper.GetSurfaceCode when the helper supports the marker, otherwise from the
		/// tooth's anatomy id. The code is written only if it outranks the cell's current value and
		/// the tooth is in teeth.
		/// </summary>
		private void SetScorValuesInGrid(ArrayList scorValues, string marker, bool onlyIfEmpty)
		{
			foreach (int toothId in scorValues)
			{
				Grid theGrid = JournalHelper.UpperJawTooth(toothId) ? GridUpper : GridLower;
				int column = JournalHelper.AnatomyIdToGridColumn(toothId);
				int row;
				if (ScoreLogicHelper.IsSupported(marker))
				{
					row = ScoreLogicHelper.GetSurfaceCode(JournalHelper.LastWholeTooth(toothId), marker);
				}
				else
				{
					row = JournalHelper.AnatomyIdToGridRow(toothId);
				}
					
				// The precedence test reads the cell before anything is changed, so an empty cell
				// always accepts the code.
				if (TakesPrecedence(marker, theGrid.GetCell(column, row).Value) && teeth.Contains(toothId))
				{
					if (!onlyIfEmpty || string.IsNullOrEmpty(theGrid.GetCell(column, row).Value))
					{
						// Codes 6 and 7 null out rows 3–5 of the column, and also row 2 when the
						// code itself lands in row 1. Unlike the edit handlers, null is written
						// here instead of "".
						if (marker == "6" || marker == "7")
						{
							if (row == 1)
							{
								theGrid.GetCell(column, 2).Value = null;
							}
							theGrid.GetCell(column, 3).Value = null;
							theGrid.GetCell(column, 4).Value = null;
							theGrid.GetCell(column, 5).Value = null;
						}
						theGrid.GetCell(column, row).Value = marker;
					}
				}

			}
		}

		/// <summary>
		/// A lower rank number wins: 6 is 1, 7 is 2 and so on up to 9 at 11. For example, a new "7"
		/// replaces an old "2" (2 &lt; 4), but a new "7" does not replace an old "6", and equal
		/// codes never replace each other. An empty old value always accepts, and an empty new
		/// value never does. Both codes must be among the eleven keys, because the (int) unboxing
		/// of a missing key's null throws.
		/// </summary>
		private bool TakesPrecedence(string newScorCode, string oldScorCode)
		{
			// ORDER IS IMPORTANT, IF A CELL IS SET TWICE, SCOR 7 OR 6 FOLLOWING OTHER CODES SHOULD TAKE PRECEDENCE.
			if (string.IsNullOrEmpty(oldScorCode)) return true;
			if (string.IsNullOrEmpty(newScorCode)) return false;
			var orderOfPrecedence = new Hashtable
				{
					{"6", 1},
					{"7", 2},
					{"1", 3},
					{"2", 4},
					{"d", 5},
					{"5", 6},
					{"4", 7},
					{"3", 8},
					{"0", 9},
					{"8", 10},
					{"9", 11},
				};
			return (((int) orderOfPrecedence[newScorCode]) < ((int) orderOfPrecedence[oldScorCode]));
		}

		#endregion ###  Fill Grids

		#region ###  Clear

		/// <summary>
		/// Empties all six grids and replaces teeth, so no tooth counts as present until
		/// SetToothPresentInGrid runs again. Checkboxes and text boxes are left as they are.
		/// </summary>
		internal void ClearGrids()
		{
			GridUpper.ClearValues();
			GridLower.ClearValues();
			GridGingiv1.ClearValues();
			GridGingiv2.ClearValues();
			GridGingiv3.ClearValues();
			GridGingiv4.ClearValues();
			teeth = new Teeth();
		}

		/// <summary>
		/// Flattens the four gingiv grids into a 12×2 array, indexed first by tooth position in
		/// grid order and then by row (0 gingivitis, 1 marginalis). For example, GridGingiv3 column
		/// 1 ("2-") lands at [2*3+1, j] = [7, j].
		/// </summary>
		public string[,] GetParodontalGrid()
		{
			var ParoGrid = new string[12, 2];
			int xpos = 3;
			for (int i = 0; i <= 2; i++)
			{
				for (int j = 0; j <= 1; j++)
				{
					ParoGrid[i, j] = GridGingiv1.GetCell(i, j).Value;
					ParoGrid[xpos + i, j] = GridGingiv2.GetCell(i, j).Value;
					ParoGrid[2 * xpos + i, j] = GridGingiv3.GetCell(i, j).Value;
					ParoGrid[3 * xpos + i, j] = GridGingiv4.GetCell(i, j).Value;
				}
			}

			return ParoGrid;
		}
		#endregion ###  Clear
		
		/// <summary>
		/// Builds a new list of all six grids on each call, jaw grids first.
		/// </summary>
		private ArrayList Grids()
		{
			return new ArrayList() { GridUpper, GridLower, GridGingiv1, GridGingiv2, GridGingiv3, GridGingiv4 };
		}

		/// <summary>
		/// Resets the change tracking of every grid so the current values count as the baseline.
		/// </summary>
		private void ClearChangedBits()
		{
			GridLower.ClearChangedBits();
			GridUpper.ClearChangedBits();
			GridGingiv1.ClearChangedBits();
			GridGingiv2.ClearChangedBits();
			GridGingiv3.ClearChangedBits();
			GridGingiv4.ClearChangedBits();
		}

		/// <summary>
		/// Forces a repaint of all six grids after values were set in code.
		/// </summary>
		private void InvalidateGrids()
		{
			GridLower.Invalidate();
			GridUpper.Invalidate();
			GridGingiv1.Invalidate();
			GridGingiv2.Invalidate();
			GridGingiv3.Invalidate();
			GridGingiv4.Invalidate();
		}


		#region ###  Read from Grids (Write to journaleOTC)

		/// <summary>
		/// Appends the anatomy id of every gingiv cell holding exactly "1" to Gingivitis (row 0) or
		/// Marginalis (row 1). "X" and any other value are ignored. The lists are not cleared
		/// first, and the method always returns true.
		/// </summary>
		internal bool GenerateLinesFromGridGingivMarg(SCORSchemaDataObject dataObj)
		{

			Grid[] ga = { GridGingiv1, GridGingiv2, GridGingiv3, GridGingiv4 };
			// Ids are laid out in the same grid and column order as the gingiv grids. For example,
			// ga[1] column 2 maps to "+6".
			int[,] grids = { 
            { JournalHelper.CalcAnatomiIdFromToothName("6+"), JournalHelper.CalcAnatomiIdFromToothName("2+"), JournalHelper.CalcAnatomiIdFromToothName("1+") },
            { JournalHelper.CalcAnatomiIdFromToothName("+1"), JournalHelper.CalcAnatomiIdFromToothName("+2"), JournalHelper.CalcAnatomiIdFromToothName("+6") },
            { JournalHelper.CalcAnatomiIdFromToothName("6-"), JournalHelper.CalcAnatomiIdFromToothName("2-"), JournalHelper.CalcAnatomiIdFromToothName("1-") },
            { JournalHelper.CalcAnatomiIdFromToothName("-1"), JournalHelper.CalcAnatomiIdFromToothName("-2"), JournalHelper.CalcAnatomiIdFromToothName("-6") } 
            };

			// Build parodontalgrid  - 6+ 2+ 1+ 
			for (int i = 0; i <= 3; i++)
			{
				for (int j = 0; j <= 2; j++)
				{
					if ("1" == ga[i].GetCell(j, 0).Value)
					{
						dataObj.Gingivitis.Add(grids[i, j]);
					}
					if ("1" == ga[i].GetCell(j, 1).Value)
					{
						dataObj.Marginalis.Add(grids[i, j]);
					}
				}

			}

			return true;
		}

		#endregion ###  Write to Grid

		#region ### SCOR Monitoring

		/// <summary>
		/// Keeps dependent rows consistent while the user edits the upper jaw. A row-0 value of "1"
		/// or "" blanks rows 1–5 of that column, and a 6 or 7 in row 1 blanks rows 2–5. For
		/// example, typing "6" into row 1 of column 3 empties rows 2–5 of column 3.
		/// </summary>
		private void GridUpper_CellValueChanged(object sender, GridCellEventArgs e)
		{
			if (InitMode) return;// initialiserings event
            
			// Skipped while data is loaded in code, so stored values in lower rows are not wiped.
			if (SCOREditMode)
			{
                //Skal ikke lave en scor-blanksætning hvis man har ændret i parodontalgridded.
                //if value in 1.grid is set to . or to an empty cell, then remove values in the second grid
                if (e.Row == 0)
                {
                    // Only these two row-0 values trigger clearing; "0" leaves the lower rows
                    // intact.
                    if (e.Value == "1" || e.Value == "")
                    {
                        GridUpper.GetCell(e.Column, 1).Value = "";
                        GridUpper.GetCell(e.Column, 2).Value = "";
                        GridUpper.GetCell(e.Column, 3).Value = "";
                        GridUpper.GetCell(e.Column, 4).Value = "";
                        GridUpper.GetCell(e.Column, 5).Value = "";
                    }
                }
                // if value in the second grid is 6 or 7 then then remove values in the grids following row 1
                if (e.Row == 1 && e.Value == "6" | e.Value == "7")
                {
                    GridUpper.GetCell(e.Column, 2).Value = "";
                    GridUpper.GetCell(e.Column, 3).Value = "";
                    GridUpper.GetCell(e.Column, 4).Value = "";
                    GridUpper.GetCell(e.Column, 5).Value = "";
                }
				// if value in the third grid is 6 or 7 then then remove values in the grids following row 2
                if (e.Row == 2 && e.Column > 4 & e.Column < 11 && e.Value == "6" | e.Value == "7")
                {

                    GridUpper.GetCell(e.Column, 3).Value = "";
                    GridUpper.GetCell(e.Column, 4).Value = "";
                    GridUpper.GetCell(e.Column, 5).Value = "";
                }

            }
		}


		/// <summary>
		/// Same rules as GridUpper_CellValueChanged, applied to the lower jaw grid.
		/// </summary>
		private void GridLower_CellValueChanged(object sender, GridCellEventArgs e)
		{
			if (InitMode) return;// initialiserings event

			if (SCOREditMode)
			{
				//Skal ikke lave en scor-blanksætning hvis man har ændret i parodontalgridded.
                //if value in 1.grid is set to . or to an empty cell, then remove values in the second grid
				if (e.Row == 0)
				{
					if (e.Value == "1" || e.Value =="")
					{
						GridLower.GetCell(e.Column, 1).Value = "";
                        GridLower.GetCell(e.Column, 2).Value = "";
                        GridLower.GetCell(e.Column, 3).Value = "";
                        GridLower.GetCell(e.Column, 4).Value = "";
                        GridLower.GetCell(e.Column, 5).Value = "";
					}
				}
                // if value in the second grid is 6 or 7 then then remove values in the grids following row 1
				if (e.Row == 1 && e.Value == "6" | e.Value == "7")
				{
					GridLower.GetCell(e.Column, 2).Value = "";
                    GridLower.GetCell(e.Column, 3).Value = "";
                    GridLower.GetCell(e.Column, 4).Value = "";
                    GridLower.GetCell(e.Column, 5).Value = "";
				}
				// if value in the third grid is 6 or 7 then then remove values in the grids following row 2
                if (e.Row == 2 && e.Column > 4 & e.Column < 11 && e.Value == "6" | e.Value == "7")
                {
                   
                    GridLower.GetCell(e.Column, 3).Value = "";
                    GridLower.GetCell(e.Column, 4).Value = "";
                    GridLower.GetCell(e.Column, 5).Value = "";
                }
				
			}
		}
		
		/// <summary>
		/// Performs no action on gingiv cell changes; gingiv edits do not trigger any row clearing.
		/// </summary>
		private void GingGrid_CellValueChanged(object sender, GridCellEventArgs e)
		{
		}
		
		/// <summary>
		/// Disables the statistics group, the findings group, the lower-jaw group and the whole
		/// schemas panel, which holds both jaw grids and the gingiv grids.
		/// </summary>
		public void SetAsViewOnly()
		{
			var panelE = PanelSchemas;
			var panelAF = GroupBoxSchemaLower;
			GroupBoxStat.Enabled = GroupBoxToothPlaceErrors.Enabled = panelAF.Enabled = panelE.Enabled = false;
		}

        #region IShortcutEnabledControl Members

		/// <summary>
		/// Determines whether the sequence of keys defines a legal shortcut, and if it does, executes the corresponding action.
		/// </summary>
		/// <param name="keyEventArgs">The event args to examine for key presses</param>
		/// <returns>True iff the key event is considered consumed.</returns>
		public bool HandleKeyboardShortcut(KeyEventArgs keyEventArgs)
		{
			// Ctrl+Shift+W starts a new sequence. Further digit keys pressed with Ctrl+Shift held
			// are appended and passed to CanResolveShortcut, which clears the sequence once it
			// resolves. Bare Shift or Ctrl presses are consumed so the sequence survives them. Any
			// other key, or a key without both modifiers, drops the sequence and returns false.
			if(keyEventArgs.Control && keyEventArgs.Shift) {
				if(keyEventArgs.KeyCode == Keys.W) {
					keyboardShortcutSequance = new List<Keys>();
					return true; // In sequence. Consume key event
				} 
				// Only the top-row digit keys D0–D9 are accepted, relying on their contiguous Keys
				// values; digits arriving before W find a null list and fall through.
				if( keyboardShortcutSequance != null && Keys.D0 <= keyEventArgs.KeyCode && keyEventArgs.KeyCode <= Keys.D9) {
					keyboardShortcutSequance.Add(keyEventArgs.KeyCode);
					if(CanResolveShortcut(keyboardShortcutSequance)) {
						keyboardShortcutSequance = null;
					}
					return true; // In sequence. Consume key event
				}
				if(keyEventArgs.KeyCode == Keys.ShiftKey || keyEventArgs.KeyCode == Keys.ControlKey) {
					return true; // In sequence start, consume the event so we can figure out what was meant later
				}
			}
			keyboardShortcutSequance = null;
			return false;
		}

		/// <summary>
		/// Returns false while more digits are needed, and true once the sequence has been acted on
		/// or is known to be wrong, which ends it. First digit 1 (upper jaw), 2 (lower jaw) and 3
		/// (gingiv grid) need four digits. First digits 4–7 act on the second digit: 4–6 toggle
		/// checkboxes, 6 7 focuses OR needs, and 7 focuses the Var, Disp and statistics boxes. For
		/// example, W, 4, 5 toggles the extreme maxillary overbite box.
		/// </summary>
		private bool CanResolveShortcut(List<Keys> shortcutKeys)
		{
			if(shortcutKeys.Count >= 2) {
				if(Keys.D1 <= shortcutKeys[0] && shortcutKeys[0] <= Keys.D3) {
					// We need two more digits to determine which cell
					if(shortcutKeys.Count < 4) {
						return false;
					}
				}
				// Unmatched second digits break out of the switch and reach the final return true,
				// so a mistyped sequence ends instead of waiting for more digits.
				switch(shortcutKeys[0]) {
					case Keys.D1:
						return MapJawShortcut(GridUpper, shortcutKeys);
					case Keys.D2:
						return MapJawShortcut(GridLower, shortcutKeys);
					case Keys.D3:
						switch(shortcutKeys[1]) {
							case Keys.D1:
								return MapGingivShortcut(GridGingiv1, shortcutKeys);
							case Keys.D2:
								return MapGingivShortcut(GridGingiv2, shortcutKeys);
							case Keys.D3:
								return MapGingivShortcut(GridGingiv3, shortcutKeys);
							case Keys.D4:
								return MapGingivShortcut(GridGingiv4, shortcutKeys);
						}
						break;
					case Keys.D4:
						switch(shortcutKeys[1]) {
							case Keys.D1:
								CheckBoxEruption.Checked = !CheckBoxEruption.Checked;
								return true;
							case Keys.D2:
								CheckBoxRotation.Checked = !CheckBoxRotation.Checked;
								return true;
							case Keys.D3:
								CheckBoxKipning.Checked = !CheckBoxKipning.Checked;
								return true;
							case Keys.D4:
								CheckBoxInverted.Checked = !CheckBoxInverted.Checked;
								return true;
							case Keys.D5:
								CheckBoxExtremeMaxibularOverbite.Checked = !CheckBoxExtremeMaxibularOverbite.Checked;
								return true;
							case Keys.D6:
								CheckBoxMandibularOverbite.Checked = !CheckBoxMandibularOverbite.Checked;
								return true;
							case Keys.D7:
								CheckBoxDeepBite.Checked = !CheckBoxDeepBite.Checked;
								return true;
							case Keys.D8:
								CheckBoxOpenBite.Checked = !CheckBoxOpenBite.Checked;
								return true;
						}
						break;
					case Keys.D5:
						switch(shortcutKeys[1]) {
							case Keys.D1:
								CheckBoxDistalOcclusion.Checked = !CheckBoxDistalOcclusion.Checked;
								return true;
							case Keys.D2:
								CheckBoxMessialOcclusion.Checked = !CheckBoxMessialOcclusion.Checked;
								return true;
							case Keys.D3:
								CheckBoxCrossBite.Checked = !CheckBoxCrossBite.Checked;
								return true;
							case Keys.D4:
								CheckBoxScissorBite.Checked = !CheckBoxScissorBite.Checked;
								return true;
							case Keys.D5:
								CheckBoxMiddleLineDisplacement.Checked = !CheckBoxMiddleLineDisplacement.Checked;
								return true;
							case Keys.D6:
								CheckBoxForcefulDisplacement.Checked = !CheckBoxForcefulDisplacement.Checked;
								return true;
							case Keys.D7:
								CheckBoxExtremeSpaceProblemUpperjaw.Checked = !CheckBoxExtremeSpaceProblemUpperjaw.Checked;
								return true;
							case Keys.D8:
								CheckBoxExtremeSpaceProblemsLowerjaw.Checked = !CheckBoxExtremeSpaceProblemsLowerjaw.Checked;
								return true;
						}
						break;
					case Keys.D6:
						switch(shortcutKeys[1]) {
							case Keys.D1:
								CheckBoxExtremeSpaceSurplusUpperjaw.Checked = !CheckBoxExtremeSpaceSurplusUpperjaw.Checked;
								return true;
							case Keys.D2:
								CheckBoxExtremeSpaceSurplusLowerjaw.Checked = !CheckBoxExtremeSpaceSurplusLowerjaw.Checked;
								return true;
							case Keys.D3:
								CheckBoxOralHabbits.Checked = !CheckBoxOralHabbits.Checked;
								return true;
							case Keys.D4:
								CheckBoxDiastemaMediale.Checked = !CheckBoxDiastemaMediale.Checked;
								return true;
							case Keys.D5:
								CheckBoxHypodontia.Checked = !CheckBoxHypodontia.Checked;
								return true;
							case Keys.D6:
								CheckBoxOligodontia.Checked = !CheckBoxOligodontia.Checked;
								return true;
							case Keys.D7:
								TextBoxORNeeds.Focus();
								return true;
						}
						break;
					case Keys.D7:
						switch(shortcutKeys[1]) {
							case Keys.D1:
								TextBoxVar.Focus();
								return true;
							case Keys.D2:
								TextBoxDisp.Focus();
								return true;
							case Keys.D3:
								TextBoxStat1.Focus();
								return true;
							case Keys.D4:
								TextBoxStat2.Focus();
								return true;
							case Keys.D5:
								TextBoxStat3.Focus();
								return true;
							case Keys.D6:
								TextBoxStat4.Focus();
								return true;
						}
						break;
				}
				return true; // Wrong key combination, stop event propagation
			}
			return false;
		}

		/// <summary>
		/// Third digit 1–2 selects the row and fourth digit 1–3 selects the column. For example, 3
		/// 2 1 3 focuses GridGingiv2 row 0, column 2, the "+6" gingivitis cell. Out-of-range digits
		/// end the sequence without moving focus.
		/// </summary>
		private bool MapGingivShortcut(Grid grid, List<Keys> keyChain)
		{
			if(keyChain.Count > 2) {
				int row;
				if(Keys.D1 <= keyChain[2] && keyChain[2] <= Keys.D2) {
					row = keyChain[2] - Keys.D1;
				} else {
					return true; // Wrong row # specification
				}
				if(keyChain.Count > 3) {
					if(Keys.D1 <= keyChain[3] && keyChain[3] <= Keys.D3) {
						int column = keyChain[3] - Keys.D1;
						grid.FocusOnCell(column, row);
						return true;
					}
					return true; // Wrong column #
				} // Not there, fail
			}
			return false;
		}

		/// <summary>
		/// Receives either jaw grid despite the parameter name. The second digit 1–6 gives the row,
		/// and the third digit chooses a side: 1 maps the fourth digit to columns counting down
		/// from 7, and 2 to columns counting up from 8. For example, 1 2 1 3 gives row 1, column
		/// 7-2 = 5, and 1 2 2 3 gives row 1, column 8+2 = 10.
		/// </summary>
		private bool MapJawShortcut(GridToothControl gridUpper, List<Keys> keyChain)
		{
			if(keyChain.Count > 1) {
				int side;
				if(Keys.D1 <= keyChain[1] && keyChain[1] <= Keys.D6) {
					side = keyChain[1] - Keys.D1;
				} else {
					return true; // Wrong Column # specification
				}
				if(keyChain.Count > 2) {
					bool left;
					if(Keys.D1 <= keyChain[2] && keyChain[2] <= Keys.D2) {
						left = keyChain[2] - Keys.D1 > 0;
					} else {
						return true; // Wrong row #
					}
					if(keyChain.Count > 3) {
						if(Keys.D1 <= keyChain[3] && keyChain[3] <= Keys.D8) {
							int column = keyChain[3] - Keys.D1;
							int translatedColumn;
							if(left) {
								// Digits 1–8 give column offsets 0–7, so one side covers columns
								// 8–15 and the other columns 7 down to 0.
								translatedColumn = 8 + column;
							} else {
								translatedColumn = 7 - column;
							}
							gridUpper.FocusOnCell(translatedColumn, side);
							return true;
						}
						return true; // Wrong column #
					} // Not there, fail
				} // Not there, fail
			} // Not there, fail
			return false;
		}

		#endregion
        #endregion
        #endregion
	}
}
