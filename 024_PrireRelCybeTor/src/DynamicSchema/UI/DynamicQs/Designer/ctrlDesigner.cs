/*
 * A Windows Forms user control for building a question set, laid out on three tabs. The Designer
 * tab pairs a tree of questions and groups with editing panes for groups, questions and answers.
 * The Preview tab hosts a QuestionsPanel together with test and feedback buttons and a two-column
 * results list. The XML View tab holds a read-only rich text box. Most controls are internal, so
 * other code in the assembly can read and drive them.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;
using PrireRel.CybeTor.Controls;
using PrireRel.Controls;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Designer
{
	/// <summary>
	/// User control that hosts the designer, preview and XML tabs.
	/// </summary>
	public class ctrlDesigner : System.Windows.Forms.UserControl
	{
		#region Instance members

		private PrireRel.Controls.Panel panel1;
		internal PrireRel.Controls.TextBox txtwidth;
		private PrireRel.Controls.Label label3;
		internal PrireRel.Controls.TextBox txtQuestion;
		private PrireRel.Controls.Label label2;
		internal PrireRel.Controls.CheckBox chkBold;
		internal PrireRel.Controls.Button buttonAddQuestion;
		private PrireRel.Controls.Label label5;
		internal PrireRel.Controls.Button buttonDn;
		internal PrireRel.Controls.Button buttonUP;
		internal PrireRel.Controls.Button buttonUpdateGroup;
		internal PrireRel.Controls.TextBox txtGroupName;
		internal PrireRel.Controls.Button buttonAddGroup;
		internal PrireRel.Controls.Button buttonUpdateQuestion;
		internal PrireRel.Controls.Button buttonAddAnswer;
		private System.Windows.Forms.ColumnHeader columnHeader1;
		private PrireRel.Controls.Panel panel2;
		/// <summary>
		/// Set to DropDownList, so only the six answer types listed in InitializeComponent can be
		/// picked.
		/// </summary>
		internal PrireRel.Controls.ComboBox cmbAnswerType;
		internal System.Windows.Forms.PropertyGrid pgAnswerProperties;
		/// <summary>
		/// Starts with placeholder nodes: top-level questions plus one group holding two nested
		/// questions.
		/// </summary>
		internal System.Windows.Forms.TreeView tv;
		private System.Windows.Forms.ColumnHeader columnHeader2;
		internal System.Windows.Forms.MenuItem mnuAddQuestion;
		internal System.Windows.Forms.MenuItem mnuAddGroup;
		internal PrireRel.Controls.TabControl tabControl1;
		internal System.Windows.Forms.TabPage tabDesigner;
		internal System.Windows.Forms.TabPage tabXMLView;
		internal System.Windows.Forms.TabPage tabPreview;
		internal PrireRel.Controls.ListView lvTest;
		private System.Windows.Forms.ColumnHeader columnHeader10;
		private System.Windows.Forms.ColumnHeader columnHeader12;
		internal PrireRel.Controls.Button buttonTestDQ;
		private PrireRel.Controls.GroupBox groupBox4;
		/// <summary>
		/// Not built in InitializeComponent; the constructor creates it.
		/// </summary>
		internal PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View.QuestionsPanel questionsPanel1;
		internal System.Windows.Forms.RichTextBox richTextBoxXML;
		internal PrireRel.Controls.GroupBox grpAnswers;
		internal PrireRel.Controls.GroupBox grpGroups; 
		private System.ComponentModel.IContainer components;
		internal PrireRel.Controls.GroupBox grpQuestion;
		private System.Windows.Forms.MenuItem menuItem1;
		internal System.Windows.Forms.MenuItem mnuDelete;
		internal System.Windows.Forms.ContextMenu contextMenuTV;
		/// <summary>
		/// guiValidator1 checks only txtGroupName for a non-blank value. guiValidator2 checks
		/// txtQuestion for a non-blank value and txtwidth for an integer of at most 5 characters.
		/// This keeps the group fields and the question fields in separate validators.
		/// </summary>
		internal PrireRel.CybeTor.Controls.GUIValidator guiValidator1;
		internal PrireRel.CybeTor.Controls.GUIValidator guiValidator2;
		internal System.Windows.Forms.OpenFileDialog odlg;
		internal System.Windows.Forms.SaveFileDialog sdlg;
		private System.Windows.Forms.Panel panelPreview;
		/// <summary>
		/// Hidden at start.
		/// </summary>
		internal PrireRel.Controls.Label lblDirtyState;
		internal PrireRel.Controls.Button buttonTestBack;
		/// <summary>
		/// Single-select list, sorted ascending on its first ("#") column.
		/// </summary>
		internal PrireRel.Controls.ListView lvAnswers;
		private System.Windows.Forms.ColumnHeader chCount;

		#endregion
		
		/// <summary>
		/// InitializeComponent must run first, because panelPreview is created there and would
		/// still be null here otherwise. The docked panel then fills panelPreview, which scrolls
		/// when its content is larger.
		/// </summary>
		public ctrlDesigner()
		{
			InitializeComponent();		

			questionsPanel1 = new PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View.QuestionsPanel();
			questionsPanel1.Dock = DockStyle.Fill;
			panelPreview.Controls.Add(this.questionsPanel1);
		}

		/// <summary>
		/// components holds both validators, since they were constructed with it. Child controls
		/// are released by the base Dispose.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		
		#region Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.panel1 = new PrireRel.Controls.Panel();
			this.grpAnswers = new PrireRel.Controls.GroupBox();
			this.panel2 = new PrireRel.Controls.Panel();
			this.lvAnswers = new PrireRel.Controls.ListView();
			this.chCount = new System.Windows.Forms.ColumnHeader();
			this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
			this.cmbAnswerType = new PrireRel.Controls.ComboBox();
			this.buttonAddAnswer = new PrireRel.Controls.Button();
			this.pgAnswerProperties = new System.Windows.Forms.PropertyGrid();
			this.buttonDn = new PrireRel.Controls.Button();
			this.buttonUP = new PrireRel.Controls.Button();
			this.grpGroups = new PrireRel.Controls.GroupBox();
			this.buttonUpdateGroup = new PrireRel.Controls.Button();
			this.txtGroupName = new PrireRel.Controls.TextBox();
			this.label5 = new PrireRel.Controls.Label();
			this.buttonAddGroup = new PrireRel.Controls.Button();
			this.tv = new System.Windows.Forms.TreeView();
			this.grpQuestion = new PrireRel.Controls.GroupBox();
			this.buttonUpdateQuestion = new PrireRel.Controls.Button();
			this.txtwidth = new PrireRel.Controls.TextBox();
			this.label3 = new PrireRel.Controls.Label();
			this.txtQuestion = new PrireRel.Controls.TextBox();
			this.label2 = new PrireRel.Controls.Label();
			this.chkBold = new PrireRel.Controls.CheckBox();
			this.buttonAddQuestion = new PrireRel.Controls.Button();
			this.contextMenuTV = new System.Windows.Forms.ContextMenu();
			this.mnuAddQuestion = new System.Windows.Forms.MenuItem();
			this.mnuAddGroup = new System.Windows.Forms.MenuItem();
			this.menuItem1 = new System.Windows.Forms.MenuItem();
			this.mnuDelete = new System.Windows.Forms.MenuItem();
			this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
			this.tabControl1 = new PrireRel.Controls.TabControl();
			this.tabDesigner = new System.Windows.Forms.TabPage();
			this.tabPreview = new System.Windows.Forms.TabPage();
			this.buttonTestBack = new PrireRel.Controls.Button();
			this.lblDirtyState = new PrireRel.Controls.Label();
			this.lvTest = new PrireRel.Controls.ListView();
			this.columnHeader10 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader12 = new System.Windows.Forms.ColumnHeader();
			this.buttonTestDQ = new PrireRel.Controls.Button();
			this.groupBox4 = new PrireRel.Controls.GroupBox();
			this.panelPreview = new System.Windows.Forms.Panel();
			this.tabXMLView = new System.Windows.Forms.TabPage();
			this.richTextBoxXML = new System.Windows.Forms.RichTextBox();
			this.guiValidator1 = new PrireRel.CybeTor.Controls.GUIValidator(this.components);
			this.guiValidator2 = new PrireRel.CybeTor.Controls.GUIValidator(this.components);
			this.odlg = new System.Windows.Forms.OpenFileDialog();
			this.sdlg = new System.Windows.Forms.SaveFileDialog();
			this.panel1.SuspendLayout();
			this.grpAnswers.SuspendLayout();
			this.panel2.SuspendLayout();
			this.grpGroups.SuspendLayout();
			this.grpQuestion.SuspendLayout();
			this.tabControl1.SuspendLayout();
			this.tabDesigner.SuspendLayout();
			this.tabPreview.SuspendLayout();
			this.groupBox4.SuspendLayout();
			this.tabXMLView.SuspendLayout();
			this.SuspendLayout();
			// 
			// panel1
			// 
			this.panel1.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.panel1.Controls.Add(this.grpAnswers);
			this.panel1.Controls.Add(this.buttonDn);
			this.panel1.Controls.Add(this.buttonUP);
			this.panel1.Controls.Add(this.grpGroups);
			this.panel1.Controls.Add(this.tv);
			this.panel1.Controls.Add(this.grpQuestion);
			this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel1.Location = new System.Drawing.Point(0, 0);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(792, 571);
			this.panel1.TabIndex = 0;
			this.panel1.Paint += new System.Windows.Forms.PaintEventHandler(this.panel1_Paint);
			// 
			// grpAnswers
			// 
			this.grpAnswers.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Right);
			this.grpAnswers.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.grpAnswers.Controls.Add(this.panel2);
			this.grpAnswers.Controls.Add(this.pgAnswerProperties);
			this.grpAnswers.Location = new System.Drawing.Point(300, 208);
			this.grpAnswers.Name = "grpAnswers";
			this.grpAnswers.Size = new System.Drawing.Size(484, 356);
			this.grpAnswers.TabIndex = 3;
			this.grpAnswers.TabStop = false;
			this.grpAnswers.Text = "&Answers";
			this.grpAnswers.Enter += new System.EventHandler(this.groupBox3_Enter);
			// 
			// panel2
			// 
			this.panel2.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.panel2.Controls.Add(this.lvAnswers);
			this.panel2.Controls.Add(this.cmbAnswerType);
			this.panel2.Controls.Add(this.buttonAddAnswer);
			this.panel2.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel2.Location = new System.Drawing.Point(4, 19);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(248, 331);
			this.panel2.TabIndex = 4;
			// 
			// lvAnswers
			// 
			this.lvAnswers.AllowColumnReorder = true;
			this.lvAnswers.AllowColumnToggling = false;
			this.lvAnswers.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left);
			this.lvAnswers.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
																						this.chCount,
																						this.columnHeader2});
			this.lvAnswers.ConfigName = "M4040Ans";
			this.lvAnswers.DefaultSortedColumnIndex = 0;
			this.lvAnswers.Font = new System.Drawing.Font("Verdana", 8F);
			this.lvAnswers.FullRowSelect = true;
			this.lvAnswers.GridLines = true;
			this.lvAnswers.HideSelection = false;
			this.lvAnswers.Location = new System.Drawing.Point(4, 64);
			this.lvAnswers.MultiSelect = false;
			this.lvAnswers.Name = "lvAnswers";
			this.lvAnswers.Size = new System.Drawing.Size(232, 260);
			this.lvAnswers.Sorting = System.Windows.Forms.SortOrder.Ascending;
			this.lvAnswers.TabIndex = 1;
			this.lvAnswers.View = System.Windows.Forms.View.Details;
			this.lvAnswers.SelectedIndexChanged += new System.EventHandler(this.lvAnswers_SelectedIndexChanged);
			// 
			// chCount
			// 
			this.chCount.Text = "#";
			this.chCount.Width = 30;
			// 
			// columnHeader2
			// 
			this.columnHeader2.Text = "Answer Type";
			this.columnHeader2.Width = 225;
			// 
			// cmbAnswerType
			// 
			this.cmbAnswerType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.cmbAnswerType.Font = new System.Drawing.Font("Verdana", 8F);
			this.cmbAnswerType.ItemHeight = 13;
			this.cmbAnswerType.Items.AddRange(new object[] {
															   "RadioButtonGroup",
															   "CheckBox",
															   "TextBox",
															   "ComboBox",
															   "ToothGridRow",
															   "InputField"});
			this.cmbAnswerType.Location = new System.Drawing.Point(16, 28);
			this.cmbAnswerType.Name = "cmbAnswerType";
			this.cmbAnswerType.Size = new System.Drawing.Size(144, 21);
			this.cmbAnswerType.TabIndex = 0;
			// 
			// buttonAddAnswer
			// 
			this.buttonAddAnswer.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonAddAnswer.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonAddAnswer.Location = new System.Drawing.Point(168, 28);
			this.buttonAddAnswer.Name = "buttonAddAnswer";
			this.buttonAddAnswer.Size = new System.Drawing.Size(64, 20);
			this.buttonAddAnswer.TabIndex = 2;
			this.buttonAddAnswer.Text = "Add";
			// 
			// pgAnswerProperties
			// 
			this.pgAnswerProperties.CommandsBackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.pgAnswerProperties.CommandsVisibleIfAvailable = true;
			this.pgAnswerProperties.Cursor = System.Windows.Forms.Cursors.HSplit;
			this.pgAnswerProperties.Dock = System.Windows.Forms.DockStyle.Right;
			this.pgAnswerProperties.HelpBackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.pgAnswerProperties.HelpVisible = false;
			this.pgAnswerProperties.LargeButtons = false;
			this.pgAnswerProperties.LineColor = System.Drawing.SystemColors.ControlDark;
			this.pgAnswerProperties.Location = new System.Drawing.Point(252, 19);
			this.pgAnswerProperties.Name = "pgAnswerProperties";
			this.pgAnswerProperties.Size = new System.Drawing.Size(228, 331);
			this.pgAnswerProperties.TabIndex = 0;
			this.pgAnswerProperties.Text = "propertyGrid1";
			this.pgAnswerProperties.ToolbarVisible = false;
			this.pgAnswerProperties.ViewBackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.pgAnswerProperties.ViewForeColor = System.Drawing.SystemColors.WindowText;
			this.pgAnswerProperties.Click += new System.EventHandler(this.pgAnswerProperties_Click);
			// 
			// buttonDn
			// 
			this.buttonDn.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			this.buttonDn.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonDn.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonDn.Location = new System.Drawing.Point(256, 72);
			this.buttonDn.Name = "buttonDn";
			this.buttonDn.Size = new System.Drawing.Size(28, 20);
			this.buttonDn.TabIndex = 6;
			this.buttonDn.Text = "Dn";
			// 
			// buttonUP
			// 
			this.buttonUP.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			this.buttonUP.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonUP.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonUP.Location = new System.Drawing.Point(256, 48);
			this.buttonUP.Name = "buttonUP";
			this.buttonUP.Size = new System.Drawing.Size(28, 20);
			this.buttonUP.TabIndex = 5;
			this.buttonUP.Text = "UP";
			// 
			// grpGroups
			// 
			this.grpGroups.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			this.grpGroups.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.grpGroups.Controls.Add(this.buttonUpdateGroup);
			this.grpGroups.Controls.Add(this.txtGroupName);
			this.grpGroups.Controls.Add(this.label5);
			this.grpGroups.Controls.Add(this.buttonAddGroup);
			this.grpGroups.Location = new System.Drawing.Point(300, 12);
			this.grpGroups.Name = "grpGroups";
			this.grpGroups.Size = new System.Drawing.Size(484, 88);
			this.grpGroups.TabIndex = 1;
			this.grpGroups.TabStop = false;
			this.grpGroups.Text = "&Groups";
			// 
			// buttonUpdateGroup
			// 
			this.buttonUpdateGroup.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonUpdateGroup.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonUpdateGroup.Location = new System.Drawing.Point(320, 60);
			this.buttonUpdateGroup.Name = "buttonUpdateGroup";
			this.buttonUpdateGroup.Size = new System.Drawing.Size(76, 20);
			this.buttonUpdateGroup.TabIndex = 2;
			this.buttonUpdateGroup.Text = "&Update";
			// 
			// txtGroupName
			// 
			this.txtGroupName.Font = new System.Drawing.Font("Verdana", 8F);
			this.txtGroupName.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.guiValidator1.SetIsBlankAllowed(this.txtGroupName, false);
			this.txtGroupName.Location = new System.Drawing.Point(108, 28);
			this.txtGroupName.MaxLength = 256;
			this.txtGroupName.Name = "txtGroupName";
			this.txtGroupName.Size = new System.Drawing.Size(360, 20);
			this.txtGroupName.TabIndex = 0;
			this.txtGroupName.Text = "";
			// 
			// label5
			// 
			this.label5.BackColor = System.Drawing.Color.Transparent;
			this.label5.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label5.Location = new System.Drawing.Point(12, 28);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(72, 20);
			this.label5.TabIndex = 4;
			this.label5.Text = "Text";
			// 
			// buttonAddGroup
			// 
			this.buttonAddGroup.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonAddGroup.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonAddGroup.Location = new System.Drawing.Point(404, 60);
			this.buttonAddGroup.Name = "buttonAddGroup";
			this.buttonAddGroup.Size = new System.Drawing.Size(72, 20);
			this.buttonAddGroup.TabIndex = 1;
			this.buttonAddGroup.Text = "&Add";
			// 
			// tv
			// 
			this.tv.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right;
			this.tv.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.tv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.tv.HideSelection = false;
			this.tv.ImageIndex = -1;
			this.tv.Location = new System.Drawing.Point(12, 12);
			this.tv.Name = "tv";
			this.tv.Nodes.AddRange(new System.Windows.Forms.TreeNode[] {
																		   new System.Windows.Forms.TreeNode("question 1"),
																		   new System.Windows.Forms.TreeNode("question 2"),
																		   new System.Windows.Forms.TreeNode("Group 1", new System.Windows.Forms.TreeNode[] {
																																							 new System.Windows.Forms.TreeNode("Question 3"),
																																							 new System.Windows.Forms.TreeNode("Question 4")}),
																		   new System.Windows.Forms.TreeNode("question 5")});
			this.tv.SelectedImageIndex = -1;
			this.tv.Size = new System.Drawing.Size(236, 552);
			this.tv.TabIndex = 0;
			this.tv.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.tv_AfterSelect);
			// 
			// grpQuestion
			// 
			this.grpQuestion.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			this.grpQuestion.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.grpQuestion.Controls.Add(this.buttonUpdateQuestion);
			this.grpQuestion.Controls.Add(this.txtwidth);
			this.grpQuestion.Controls.Add(this.label3);
			this.grpQuestion.Controls.Add(this.txtQuestion);
			this.grpQuestion.Controls.Add(this.label2);
			this.grpQuestion.Controls.Add(this.chkBold);
			this.grpQuestion.Controls.Add(this.buttonAddQuestion);
			this.grpQuestion.Location = new System.Drawing.Point(300, 104);
			this.grpQuestion.Name = "grpQuestion";
			this.grpQuestion.Size = new System.Drawing.Size(484, 100);
			this.grpQuestion.TabIndex = 2;
			this.grpQuestion.TabStop = false;
			this.grpQuestion.Text = "&Question";
			// 
			// buttonUpdateQuestion
			// 
			this.buttonUpdateQuestion.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonUpdateQuestion.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonUpdateQuestion.Location = new System.Drawing.Point(320, 72);
			this.buttonUpdateQuestion.Name = "buttonUpdateQuestion";
			this.buttonUpdateQuestion.Size = new System.Drawing.Size(76, 20);
			this.buttonUpdateQuestion.TabIndex = 4;
			this.buttonUpdateQuestion.Text = "U&pdate";
			this.buttonUpdateQuestion.Click += new System.EventHandler(this.buttonUpdateQuestion_Click);
			// 
			// txtwidth
			// 
			this.txtwidth.Font = new System.Drawing.Font("Verdana", 8F);
			this.txtwidth.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.guiValidator2.SetIsInteger(this.txtwidth, true);
			this.txtwidth.Location = new System.Drawing.Point(108, 48);
			this.txtwidth.MaxLength = 5;
			this.txtwidth.Name = "txtwidth";
			this.txtwidth.Size = new System.Drawing.Size(60, 20);
			this.txtwidth.TabIndex = 2;
			this.txtwidth.Text = "";
			// 
			// label3
			// 
			this.label3.BackColor = System.Drawing.Color.Transparent;
			this.label3.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label3.Location = new System.Drawing.Point(12, 52);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(52, 16);
			this.label3.TabIndex = 6;
			this.label3.Text = "Width";
			// 
			// txtQuestion
			// 
			this.txtQuestion.Font = new System.Drawing.Font("Verdana", 8F);
			this.txtQuestion.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.guiValidator2.SetIsBlankAllowed(this.txtQuestion, false);
			this.txtQuestion.Location = new System.Drawing.Point(108, 24);
			this.txtQuestion.MaxLength = 1024;
			this.txtQuestion.Name = "txtQuestion";
			this.txtQuestion.Size = new System.Drawing.Size(360, 20);
			this.txtQuestion.TabIndex = 1;
			this.txtQuestion.Text = "";
			this.txtQuestion.TextChanged += new System.EventHandler(this.txtQuestion_TextChanged);
			// 
			// label2
			// 
			this.label2.BackColor = System.Drawing.Color.Transparent;
			this.label2.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label2.Location = new System.Drawing.Point(12, 24);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(72, 20);
			this.label2.TabIndex = 4;
			this.label2.Text = "Text";
			// 
			// chkBold
			// 
			this.chkBold.BackColor = System.Drawing.Color.Transparent;
			this.chkBold.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.chkBold.Font = new System.Drawing.Font("Verdana", 8F);
			this.chkBold.Location = new System.Drawing.Point(12, 80);
			this.chkBold.Name = "chkBold";
			this.chkBold.Size = new System.Drawing.Size(52, 12);
			this.chkBold.TabIndex = 2;
			this.chkBold.Text = "Bold";
			// 
			// buttonAddQuestion
			// 
			this.buttonAddQuestion.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonAddQuestion.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonAddQuestion.Location = new System.Drawing.Point(404, 72);
			this.buttonAddQuestion.Name = "buttonAddQuestion";
			this.buttonAddQuestion.Size = new System.Drawing.Size(72, 20);
			this.buttonAddQuestion.TabIndex = 3;
			this.buttonAddQuestion.Text = "&Add";
			// 
			// contextMenuTV
			// 
			this.contextMenuTV.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																						  this.mnuAddQuestion,
																						  this.mnuAddGroup,
																						  this.menuItem1,
																						  this.mnuDelete});
			// 
			// mnuAddQuestion
			// 
			this.mnuAddQuestion.Index = 0;
			this.mnuAddQuestion.Text = "Add Question";
			// 
			// mnuAddGroup
			// 
			this.mnuAddGroup.Index = 1;
			this.mnuAddGroup.Text = "Add Group";
			// 
			// menuItem1
			// 
			this.menuItem1.Index = 2;
			this.menuItem1.Text = "-";
			// 
			// mnuDelete
			// 
			this.mnuDelete.Index = 3;
			this.mnuDelete.Text = "Delete";
			// 
			// columnHeader1
			// 
			this.columnHeader1.Text = "Type";
			this.columnHeader1.Width = 250;
			// 
			// tabControl1
			// 
			this.tabControl1.AllowCloseTabs = false;
			this.tabControl1.AllowTabReordering = false;
			this.tabControl1.Controls.Add(this.tabDesigner);
			this.tabControl1.Controls.Add(this.tabPreview);
			this.tabControl1.Controls.Add(this.tabXMLView);
			this.tabControl1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.tabControl1.Location = new System.Drawing.Point(0, 0);
			this.tabControl1.Name = "tabControl1";
			this.tabControl1.SelectedIndex = 0;
			this.tabControl1.Size = new System.Drawing.Size(800, 600);
			this.tabControl1.TabIndex = 1;
			// 
			// tabDesigner
			// 
			this.tabDesigner.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.tabDesigner.Controls.Add(this.panel1);
			this.tabDesigner.Location = new System.Drawing.Point(4, 25);
			this.tabDesigner.Name = "tabDesigner";
			this.tabDesigner.Size = new System.Drawing.Size(792, 571);
			this.tabDesigner.TabIndex = 0;
			this.tabDesigner.Text = "&Designer";
			// 
			// tabPreview
			// 
			this.tabPreview.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.tabPreview.Controls.Add(this.buttonTestBack);
			this.tabPreview.Controls.Add(this.lblDirtyState);
			this.tabPreview.Controls.Add(this.lvTest);
			this.tabPreview.Controls.Add(this.buttonTestDQ);
			this.tabPreview.Controls.Add(this.groupBox4);
			this.tabPreview.Location = new System.Drawing.Point(4, 25);
			this.tabPreview.Name = "tabPreview";
			this.tabPreview.Size = new System.Drawing.Size(792, 571);
			this.tabPreview.TabIndex = 2;
			this.tabPreview.Text = "&Preview";
			// 
			// buttonTestBack
			// 
			this.buttonTestBack.Anchor = (System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left);
			this.buttonTestBack.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonTestBack.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonTestBack.Location = new System.Drawing.Point(16, 532);
			this.buttonTestBack.Name = "buttonTestBack";
			this.buttonTestBack.Size = new System.Drawing.Size(80, 20);
			this.buttonTestBack.TabIndex = 10;
			this.buttonTestBack.Text = "F&eedback";
			// 
			// lblDirtyState
			// 
			this.lblDirtyState.BackColor = System.Drawing.Color.Transparent;
			this.lblDirtyState.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.lblDirtyState.Location = new System.Drawing.Point(236, 12);
			this.lblDirtyState.Name = "lblDirtyState";
			this.lblDirtyState.Size = new System.Drawing.Size(528, 24);
			this.lblDirtyState.TabIndex = 9;
			this.lblDirtyState.Visible = false;
			// 
			// lvTest
			// 
			this.lvTest.AllowColumnReorder = true;
			this.lvTest.AllowColumnToggling = false;
			this.lvTest.Anchor = ((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right);
			this.lvTest.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
																					 this.columnHeader10,
																					 this.columnHeader12});
			this.lvTest.ConfigName = "M4040Testview";
			this.lvTest.DefaultSortedColumnIndex = 0;
			this.lvTest.Font = new System.Drawing.Font("Verdana", 8F);
			this.lvTest.FullRowSelect = true;
			this.lvTest.GridLines = true;
			this.lvTest.Location = new System.Drawing.Point(116, 468);
			this.lvTest.Name = "lvTest";
			this.lvTest.Size = new System.Drawing.Size(664, 92);
			this.lvTest.Sorting = System.Windows.Forms.SortOrder.Ascending;
			this.lvTest.TabIndex = 8;
			this.lvTest.View = System.Windows.Forms.View.Details;
			// 
			// columnHeader10
			// 
			this.columnHeader10.Text = "SKS Code";
			this.columnHeader10.Width = 100;
			// 
			// columnHeader12
			// 
			this.columnHeader12.Text = "Value";
			this.columnHeader12.Width = 400;
			// 
			// buttonTestDQ
			// 
			this.buttonTestDQ.Anchor = (System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left);
			this.buttonTestDQ.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonTestDQ.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonTestDQ.Location = new System.Drawing.Point(12, 500);
			this.buttonTestDQ.Name = "buttonTestDQ";
			this.buttonTestDQ.Size = new System.Drawing.Size(84, 20);
			this.buttonTestDQ.TabIndex = 7;
			this.buttonTestDQ.Text = "Test";
			// 
			// groupBox4
			// 
			this.groupBox4.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right;
			this.groupBox4.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.groupBox4.Controls.Add(this.panelPreview);
			this.groupBox4.Location = new System.Drawing.Point(8, 24);
			this.groupBox4.Name = "groupBox4";
			this.groupBox4.Size = new System.Drawing.Size(772, 432);
			this.groupBox4.TabIndex = 6;
			this.groupBox4.TabStop = false;
			this.groupBox4.Text = "&Preview";
			// 
			// panelPreview
			// 
			this.panelPreview.AutoScroll = true;
			this.panelPreview.AutoScrollMargin = new System.Drawing.Size(1, 1);
			this.panelPreview.Dock = DockStyle.Fill;
			this.panelPreview.Location = new System.Drawing.Point(4, 19);
			this.panelPreview.Name = "panelPreview";
			this.panelPreview.Size = new System.Drawing.Size(764, 407);
			this.panelPreview.TabIndex = 3;
			// 
			// tabXMLView
			// 
			this.tabXMLView.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.tabXMLView.Controls.Add(this.richTextBoxXML);
			this.tabXMLView.Location = new System.Drawing.Point(4, 25);
			this.tabXMLView.Name = "tabXMLView";
			this.tabXMLView.Size = new System.Drawing.Size(792, 571);
			this.tabXMLView.TabIndex = 1;
			this.tabXMLView.Text = "&XML View";
			this.tabXMLView.Click += new System.EventHandler(this.tabPage2_Click);
			// 
			// richTextBoxXML
			// 
			this.richTextBoxXML.AcceptsTab = true;
			this.richTextBoxXML.Anchor = (((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
				| System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right);
			this.richTextBoxXML.BorderStyle = System.Windows.Forms.BorderStyle.None;
			this.richTextBoxXML.Location = new System.Drawing.Point(12, 12);
			this.richTextBoxXML.Name = "richTextBoxXML";
			this.richTextBoxXML.ReadOnly = true;
			this.richTextBoxXML.Size = new System.Drawing.Size(768, 552);
			this.richTextBoxXML.TabIndex = 0;
			this.richTextBoxXML.Text = "";
			// 
			// guiValidator1
			// 
			this.guiValidator1.CurrentState = true;
			this.guiValidator1.Enabled = true;
			this.guiValidator1.SetFocusOnError = false;
			// 
			// guiValidator2
			// 
			this.guiValidator2.CurrentState = true;
			this.guiValidator2.Enabled = true;
			this.guiValidator2.SetFocusOnError = false;
			// 
			// ctrlDesigner
			// 
			this.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.Controls.Add(this.tabControl1);
			this.Name = "ctrlDesigner";
			this.Size = new System.Drawing.Size(800, 600);
			this.panel1.ResumeLayout(false);
			this.grpAnswers.ResumeLayout(false);
			this.panel2.ResumeLayout(false);
			this.grpGroups.ResumeLayout(false);
			this.grpQuestion.ResumeLayout(false);
			this.tabControl1.ResumeLayout(false);
			this.tabDesigner.ResumeLayout(false);
			this.tabPreview.ResumeLayout(false);
			this.groupBox4.ResumeLayout(false);
			this.tabXMLView.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

		private void groupBox3_Enter(object sender, System.EventArgs e)
		{
		
		}

		private void pgAnswerProperties_Click(object sender, System.EventArgs e)
		{
		
		}

		private void lvAnswers_SelectedIndexChanged(object sender, System.EventArgs e)
		{
		
		}

		private void panel1_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
		{
		
		}

		private void tv_AfterSelect(object sender, System.Windows.Forms.TreeViewEventArgs e)
		{
		
		}

		private void tabPage2_Click(object sender, System.EventArgs e)
		{
		
		}

		private void txtQuestion_TextChanged(object sender, System.EventArgs e)
		{
		
		}

		private void buttonUpdateQuestion_Click(object sender, System.EventArgs e)
		{
		
		}
	}
}
