/*
 * Lets the user choose which sections of a child journal to print, and reports the choice to the
 * host through the Print or Cancel events. The section checkboxes are the ones inside
 * groupBoxChoices that share checkBoxBasicInfo's Left (x = 7). One scan over them drives
 * ChangeCheckAll and the three Is...Checked properties. A master "Alle" box sets every section at
 * once, and guiWatcher1 feeds single-box changes back into that master box without re-triggering
 * it. The continuation section offers two opposite choices, everything or a date range, and the
 * two range pickers are kept in order. Both print buttons read all boxes into
 * ChildJournalPrintOptionsEventArgs and differ only in PrintToDocumentStore.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

using log4net;

namespace PrireRel.ObdeRa.Print.PrintOptions.ChildJournal
{
  public class ChildJournalPrintOptionsControl : UserControl
  {
    #region Class member variables

    /// <summary>
    /// Container for the visual components
    /// </summary>
    private System.ComponentModel.IContainer components;
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxDiet;
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxFamilyInfo;
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxBasicInfo;
    /// <summary>
    /// Range and All are kept opposite to each other. Only Range enables the two date pickers.
    /// </summary>
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxContinuationRange;
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxContinuationAll;
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxContinuation;
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxGrowth;
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxHealth;
    /// <summary>
    /// Starts disabled and is enabled only while checkBoxContinuationRange is checked.
    /// </summary>
    internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerContinuationRangeEnd;
    internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerContinuationRangeBegin;
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxMaternityVisit;
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxEstablishingVisitation;
    internal PrireRel.ObdeRa.Controls.GroupBox groupBoxChoices;
    private PrireRel.ObdeRa.Controls.Button buttonCancel;
    private PrireRel.ObdeRa.Controls.Button buttonPrint;
    /// <summary>
    /// Sits on the control itself, not in groupBoxChoices, so the column scans never include it
    /// even though it also has Left 7.
    /// </summary>
    internal PrireRel.ObdeRa.Controls.CheckBox checkBoxCheckAll;
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxPreSchoolSightHearing;
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxPreSchoolQuestion;
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxPreSchoolHealth;
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxIntroductorySchooling;
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxDevelopment;
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxEightToTenMonthVisit;
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxFourToSixMonthVisit;
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxTwoToThreeMonthVisit;
    private PrireRel.ObdeRa.Controls.CheckBox checkBoxLeavingSchool;
    private static readonly ILog log =
      LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
    
    #endregion

    #region Class events

    /// <summary>
    /// Handler for printing
    /// </summary>
    internal event EventHandler<ChildJournalPrintOptionsEventArgs> Print;

    /// <summary>
    /// Handler for cancel
    /// </summary>
    internal event EventHandler Cancel;

    #endregion

    #region Class constructor / destructor

    public ChildJournalPrintOptionsControl()
    {
      InitializeComponent();

      // Raises checkBoxAllEvents_CheckedChanged, so every section starts checked. Checking
      // checkBoxContinuation this way also enables its All/Range boxes.
      checkBoxCheckAll.Checked = true;
    }
    #endregion

    #region Form event handlers

    /// <summary>
    /// Raises ContentChanged for each control registered with SetNotifyOnChange. That covers every
    /// left-column section box, but not the continuation All/Range boxes.
    /// </summary>
    private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;

    #endregion

    #region Protected methods
    /// <summary>
    ///		Raises the <see cref="Print"/> event.
    /// </summary>
    protected virtual void OnPrint(ChildJournalPrintOptionsEventArgs e) {
      if (Print != null) Print(this, e);
    }
    #endregion

    #region Protected methods

    protected virtual void OnCancel(EventArgs e) {
      if (Cancel != null) Cancel(this, e);
    }
    #endregion

    #region Properties

    /// <summary>
    /// Sets every left-column checkbox in groupBoxChoices to check. Boxes at other x positions,
    /// such as ContinuationAll at 196 and ContinuationRange at 245, are skipped. A new section box
    /// must be placed at checkBoxBasicInfo's Left to be included.
    /// </summary>
    public void ChangeCheckAll(bool check)
    {
      int left = checkBoxBasicInfo.Left;

      foreach (Control c in groupBoxChoices.Controls)
      {
        if (typeof(CheckBox).IsAssignableFrom(c.GetType()) &&
          c.Left == left)
        {
          ((CheckBox)c).Checked = check;    
        }
      }
    }

    private void checkBoxContinuationAll_CheckedChanged(object sender, EventArgs e)
    {
      // The other box's handler is detached while it is flipped. Otherwise the two handlers would
      // keep flipping each other back and forth without end.
      checkBoxContinuationRange.CheckedChanged -= checkBoxContinuationRange_CheckedChanged;
      // The box is flipped, not set, so this only works if the two boxes start out opposite. The
      // designer starts them as All = true and Range = false. Example: unchecking All flips Range
      // to true and enables both pickers.
      checkBoxContinuationRange.Checked = !checkBoxContinuationRange.Checked;
      checkBoxContinuationRange.CheckedChanged += checkBoxContinuationRange_CheckedChanged;
      dateTimePickerContinuationRangeEnd.Enabled = checkBoxContinuationRange.Checked;
      dateTimePickerContinuationRangeBegin.Enabled = checkBoxContinuationRange.Checked;
    }

    /// <summary>
    /// Mirror of checkBoxContinuationAll_CheckedChanged. Checking Range flips All to false, and the
    /// pickers follow Range.
    /// </summary>
    private void checkBoxContinuationRange_CheckedChanged(object sender, EventArgs e)
    {
      checkBoxContinuationAll.CheckedChanged -= checkBoxContinuationAll_CheckedChanged;
      checkBoxContinuationAll.Checked = !checkBoxContinuationAll.Checked;
      checkBoxContinuationAll.CheckedChanged += checkBoxContinuationAll_CheckedChanged;
      dateTimePickerContinuationRangeEnd.Enabled = checkBoxContinuationRange.Checked;
      dateTimePickerContinuationRangeBegin.Enabled = checkBoxContinuationRange.Checked;
    }

    /// <summary>
    /// Takes a snapshot of every box. The range dates are null whenever ContinuationAll is checked,
    /// and they hold the picker values otherwise. This depends only on ContinuationAll, not on
    /// whether Continuation itself is checked.
    /// </summary>
    private ChildJournalPrintOptionsEventArgs CreatePrintOptionsEventArgs()
    {
      var result = new ChildJournalPrintOptionsEventArgs
      {
        BasicInfo = checkBoxBasicInfo.Checked,
        FamilyInfo = checkBoxFamilyInfo.Checked,
        Diet = checkBoxDiet.Checked,
        Health = checkBoxHealth.Checked,
        Growth = checkBoxGrowth.Checked,
        Continuation = checkBoxContinuation.Checked,
        ContinuationRangeBegin =
          (checkBoxContinuationAll.Checked ? (DateTime?)null : dateTimePickerContinuationRangeBegin.Value),
        ContinuationRangeEnd =
          (checkBoxContinuationAll.Checked ? (DateTime?)null : dateTimePickerContinuationRangeEnd.Value),
        MaternityVisit = checkBoxMaternityVisit.Checked,
        EstablishingVisitation = checkBoxEstablishingVisitation.Checked,
        TwoToThreeMonthVisit = checkBoxTwoToThreeMonthVisit.Checked,
        FourToSixMonthVisit = checkBoxFourToSixMonthVisit.Checked,
        EightToTenMonthVisit = checkBoxEightToTenMonthVisit.Checked,
        Development = checkBoxDevelopment.Checked,
        IntroductorySchooling = checkBoxIntroductorySchooling.Checked,
        PreSchoolHealth = checkBoxPreSchoolHealth.Checked,
        PreSchoolQuestion = checkBoxPreSchoolQuestion.Checked,
        PreSchoolSightHearing = checkBoxPreSchoolSightHearing.Checked,
        LeavingSchool = checkBoxLeavingSchool.Checked,
        MedComMessages = checkBoxMedComMessages.Checked
      };
      return result;
    }

    private void buttonPrint_Click(object sender, EventArgs e)
    {
      var args = CreatePrintOptionsEventArgs();
      // The only difference from buttonPrintToDocumentStore_Click, which sets this to true.
      args.PrintToDocumentStore = false;
      OnPrint(args);
    }

    private void buttonCancel_Click(object sender, EventArgs e)
    {
      OnCancel(EventArgs.Empty);
    }

    /// <summary>
    /// Checks if anything is checked
    /// </summary>
    public bool IsAnythingChecked
    {
      get
      {
        int left = checkBoxBasicInfo.Left;

        foreach (Control c in groupBoxChoices.Controls)
        {
          if (typeof (CheckBox).IsAssignableFrom(c.GetType()) &&
              c.Left == left)
          {
            if (((CheckBox)c).Checked) return true;
          }
        }

        return false;
      }
    }

    /// <summary>
    /// Checks if nothing is checked
    /// </summary>
    public bool IsNoneChecked
    {
      get
      {
        int left = checkBoxBasicInfo.Left;

        foreach (Control c in groupBoxChoices.Controls)
        {
          if (typeof(CheckBox).IsAssignableFrom(c.GetType()) &&
              c.Left == left)
          {
            if (((CheckBox)c).Checked) return false;
          }
        }

        return true;
      }
    }

    /// <summary>
    /// Checks if all is checked
    /// </summary>
    public bool IsAllChecked
    {
      get
      {
        int left = checkBoxBasicInfo.Left;

        foreach (Control c in groupBoxChoices.Controls)
        {
          if (typeof(CheckBox).IsAssignableFrom(c.GetType()) &&
              c.Left == left)
          {
            if (!((CheckBox)c).Checked) return false;
          }
        }

        return true;
      }
    }
    #endregion

    /// <summary>
    /// Handles only the master box, and pushes its state onto every section box.
    /// </summary>
    private void checkBoxAllEvents_CheckedChanged(object sender, System.EventArgs e)
    {
      ChangeCheckAll(checkBoxCheckAll.Checked);
    }

    private void guiWatcher1_ContentChanged(object sender, EventArgs e)
    {
      int left = checkBoxBasicInfo.Left;

      // Reacts only when the sender is a left-column checkbox, so changes to other watched
      // controls leave the master box alone.
      if (typeof(CheckBox).IsAssignableFrom(sender.GetType()) &&
          ((CheckBox)sender).Left == left)
      {
        // The handler is detached while the master is updated. Otherwise unchecking a single
        // section would clear the master, and ChangeCheckAll(false) would then uncheck every other
        // section as well.
        checkBoxCheckAll.CheckedChanged -= checkBoxAllEvents_CheckedChanged;
        if (IsAllChecked)
        {
          checkBoxCheckAll.CheckState = CheckState.Checked;
        }
        else
        {
          checkBoxCheckAll.CheckState = CheckState.Unchecked;
        }
        checkBoxCheckAll.CheckedChanged += checkBoxAllEvents_CheckedChanged;
      }
    }

    /// <summary>
    /// Clearing Continuation disables its All/Range choice but leaves that choice and the picker
    /// states as they are.
    /// </summary>
    private void checkBoxContinuation_CheckedChanged(object sender, EventArgs e)
    {
      checkBoxContinuationAll.Enabled = checkBoxContinuation.Checked;
      checkBoxContinuationRange.Enabled = checkBoxContinuation.Checked;
    }

    private PrireRel.ObdeRa.Controls.CheckBox checkBoxMedComMessages;
    private void buttonPrintToDocumentStore_Click(object sender, EventArgs e)
    {
      var args = CreatePrintOptionsEventArgs();
      args.PrintToDocumentStore = true;
      OnPrint(args);
    }

    /// <summary>
    /// Keeps begin ≤ end. Example: with end = 5 and begin moved to 10, end becomes 10. The nested
    /// ValueChanged on end then finds end ≥ begin and changes nothing, so there is no loop.
    /// </summary>
    private void dateTimePickerContinuationRangeBegin_ValueChanged(object sender, EventArgs e)
    {
      if (dateTimePickerContinuationRangeBegin.Value > dateTimePickerContinuationRangeEnd.Value)
        dateTimePickerContinuationRangeEnd.Value = dateTimePickerContinuationRangeBegin.Value;
    }

    /// <summary>
    /// Mirror rule: moving end before begin pulls begin back to end.
    /// </summary>
    private void dateTimePickerContinuationRangeEnd_ValueChanged(object sender, EventArgs e)
    {
      if (dateTimePickerContinuationRangeEnd.Value < dateTimePickerContinuationRangeBegin.Value)
        dateTimePickerContinuationRangeBegin.Value = dateTimePickerContinuationRangeEnd.Value;
    }


    #region Component Designer generated code
    /// <summary>
    /// Dispose method
    /// </summary>
    /// <param name="disposing">Are we disposing?</param>
    protected override void Dispose( bool disposing ) {
      // components holds guiWatcher1, which was created with components as its container, so
      // disposing components also disposes the watcher.
      if( disposing && components != null ) {
        components.Dispose();
      }
      base.Dispose( disposing );
    }

    /// <summary>
    /// Initialize the objects used on the form
    /// </summary>
    private void InitializeComponent()
    {
      components = new System.ComponentModel.Container();
      panelTop = new System.Windows.Forms.Panel();
      label5 = new System.Windows.Forms.Label();
      buttonPrintToDocumentStore = new PrireRel.ObdeRa.Controls.Button();
      checkBoxCheckAll = new PrireRel.ObdeRa.Controls.CheckBox();
      groupBoxChoices = new PrireRel.ObdeRa.Controls.GroupBox();
      checkBoxLeavingSchool = new PrireRel.ObdeRa.Controls.CheckBox();
      checkBoxPreSchoolSightHearing = new PrireRel.ObdeRa.Controls.CheckBox();
      checkBoxPreSchoolQuestion = new PrireRel.ObdeRa.Controls.CheckBox();
      checkBoxPreSchoolHealth = new PrireRel.ObdeRa.Controls.CheckBox();
      checkBoxIntroductorySchooling = new PrireRel.ObdeRa.Controls.CheckBox();
      checkBoxDevelopment = new PrireRel.ObdeRa.Controls.CheckBox();
      checkBoxEightToTenMonthVisit = new PrireRel.ObdeRa.Controls.CheckBox();
      checkBoxFourToSixMonthVisit = new PrireRel.ObdeRa.Controls.CheckBox();
      checkBoxTwoToThreeMonthVisit = new PrireRel.ObdeRa.Controls.CheckBox();
      checkBoxEstablishingVisitation = new PrireRel.ObdeRa.Controls.CheckBox();
      checkBoxBasicInfo = new PrireRel.ObdeRa.Controls.CheckBox();
      checkBoxMaternityVisit = new PrireRel.ObdeRa.Controls.CheckBox();
      checkBoxFamilyInfo = new PrireRel.ObdeRa.Controls.CheckBox();
      dateTimePickerContinuationRangeEnd = new PrireRel.ObdeRa.Controls.DateTimePicker();
      checkBoxDiet = new PrireRel.ObdeRa.Controls.CheckBox();
      dateTimePickerContinuationRangeBegin = new PrireRel.ObdeRa.Controls.DateTimePicker();
      checkBoxHealth = new PrireRel.ObdeRa.Controls.CheckBox();
      checkBoxContinuationRange = new PrireRel.ObdeRa.Controls.CheckBox();
      checkBoxGrowth = new PrireRel.ObdeRa.Controls.CheckBox();
      checkBoxContinuationAll = new PrireRel.ObdeRa.Controls.CheckBox();
      checkBoxContinuation = new PrireRel.ObdeRa.Controls.CheckBox();
      buttonCancel = new PrireRel.ObdeRa.Controls.Button();
      buttonPrint = new PrireRel.ObdeRa.Controls.Button();
      guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(components);
      checkBoxMedComMessages = new PrireRel.ObdeRa.Controls.CheckBox();
      panelTop.SuspendLayout();
      groupBoxChoices.SuspendLayout();
      this.SuspendLayout();
      // 
      // panelTop
      // 
      panelTop.BackColor = System.Drawing.Color.White;
      panelTop.Controls.Add(label5);
      panelTop.Dock = System.Windows.Forms.DockStyle.Top;
      panelTop.Location = new System.Drawing.Point( 0, 0 );
      panelTop.Name = "panelTop";
      panelTop.Size = new System.Drawing.Size( 600, 32 );
      panelTop.TabIndex = 0;
      // 
      // label5
      // 
      label5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(204)))), ((int)(((byte)(188)))));
      label5.Dock = System.Windows.Forms.DockStyle.Bottom;
      label5.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
      label5.ForeColor = System.Drawing.Color.White;
      label5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      label5.Location = new System.Drawing.Point(0, 16);
      label5.Name = "label5";
      label5.Size = new System.Drawing.Size(600, 16);
      label5.TabIndex = 0;
      label5.Text = "VÆLG INDHOLD";
      // 
      // buttonPrintToDocumentStore
      // 
      buttonPrintToDocumentStore.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
      buttonPrintToDocumentStore.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
      buttonPrintToDocumentStore.DialogResult = System.Windows.Forms.DialogResult.None;
      buttonPrintToDocumentStore.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      buttonPrintToDocumentStore.Location = new System.Drawing.Point(275, 451);
      buttonPrintToDocumentStore.Name = "buttonPrintToDocumentStore";
      buttonPrintToDocumentStore.Size = new System.Drawing.Size(160, 20);
      buttonPrintToDocumentStore.TabIndex = 115;
      buttonPrintToDocumentStore.Text = "Udskriv til &dokumentskab";
      buttonPrintToDocumentStore.UseVisualStyleBackColor = false;
      buttonPrintToDocumentStore.Click += new System.EventHandler(buttonPrintToDocumentStore_Click);
      // 
      // checkBoxCheckAll
      // 
      checkBoxCheckAll.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
      checkBoxCheckAll.BackColor = System.Drawing.Color.Transparent;
      checkBoxCheckAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxCheckAll.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxCheckAll.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxCheckAll.Location = new System.Drawing.Point(7, (451));
      checkBoxCheckAll.Name = "checkBoxCheckAll";
      checkBoxCheckAll.Size = new System.Drawing.Size(53, 20);
      checkBoxCheckAll.TabIndex = 110;
      checkBoxCheckAll.Text = "All&e";
      checkBoxCheckAll.UseVisualStyleBackColor = false;
      checkBoxCheckAll.Value = ObdeRa.Framework.choices.undetermined;
      checkBoxCheckAll.CheckedChanged += new System.EventHandler(checkBoxAllEvents_CheckedChanged);
      // 
      // groupBoxChoices
      // 
      groupBoxChoices.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right;
      groupBoxChoices.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
      groupBoxChoices.Controls.Add(checkBoxMedComMessages);
      groupBoxChoices.Controls.Add(checkBoxLeavingSchool);
      groupBoxChoices.Controls.Add(checkBoxPreSchoolSightHearing);
      groupBoxChoices.Controls.Add(checkBoxPreSchoolQuestion);
      groupBoxChoices.Controls.Add(checkBoxPreSchoolHealth);
      groupBoxChoices.Controls.Add(checkBoxIntroductorySchooling);
      groupBoxChoices.Controls.Add(checkBoxDevelopment);
      groupBoxChoices.Controls.Add(checkBoxEightToTenMonthVisit);
      groupBoxChoices.Controls.Add(checkBoxFourToSixMonthVisit);
      groupBoxChoices.Controls.Add(checkBoxTwoToThreeMonthVisit);
      groupBoxChoices.Controls.Add(checkBoxEstablishingVisitation);
      groupBoxChoices.Controls.Add(checkBoxBasicInfo);
      groupBoxChoices.Controls.Add(checkBoxMaternityVisit);
      groupBoxChoices.Controls.Add(checkBoxFamilyInfo);
      groupBoxChoices.Controls.Add(dateTimePickerContinuationRangeEnd);
      groupBoxChoices.Controls.Add(checkBoxDiet);
      groupBoxChoices.Controls.Add(dateTimePickerContinuationRangeBegin);
      groupBoxChoices.Controls.Add(checkBoxHealth);
      groupBoxChoices.Controls.Add(checkBoxContinuationRange);
      groupBoxChoices.Controls.Add(checkBoxGrowth);
      groupBoxChoices.Controls.Add(checkBoxContinuationAll);
      groupBoxChoices.Controls.Add(checkBoxContinuation);
      groupBoxChoices.Location = new System.Drawing.Point(0, 40);
      groupBoxChoices.Name = "groupBoxChoices";
      groupBoxChoices.Size = new System.Drawing.Size(600, 400);
      groupBoxChoices.TabIndex = 131;
      groupBoxChoices.TabStop = false;
      groupBoxChoices.Text = "A&fsnit";
      // 
      // checkBoxLeavingSchool
      // 
      checkBoxLeavingSchool.BackColor = System.Drawing.Color.Transparent;
      checkBoxLeavingSchool.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxLeavingSchool.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxLeavingSchool.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxLeavingSchool.Location = new System.Drawing.Point((7), (342));
      checkBoxLeavingSchool.Name = "checkBoxLeavingSchool";
      guiWatcher1.SetNotifyOnChange(checkBoxLeavingSchool, true);
      checkBoxLeavingSchool.Size = new System.Drawing.Size(215, 24);
      checkBoxLeavingSchool.TabIndex = 33;
      checkBoxLeavingSchool.Text = "Sundhedssamtale - udskoling";
      checkBoxLeavingSchool.UseVisualStyleBackColor = false;
      checkBoxLeavingSchool.Value = ObdeRa.Framework.choices.undetermined;
      // 
      // checkBoxPreSchoolSightHearing
      // 
      checkBoxPreSchoolSightHearing.BackColor = System.Drawing.Color.Transparent;
      checkBoxPreSchoolSightHearing.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxPreSchoolSightHearing.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxPreSchoolSightHearing.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxPreSchoolSightHearing.Location = new System.Drawing.Point((7), (322));
      checkBoxPreSchoolSightHearing.Name = "checkBoxPreSchoolSightHearing";
      guiWatcher1.SetNotifyOnChange(checkBoxPreSchoolSightHearing, true);
      checkBoxPreSchoolSightHearing.Size = new System.Drawing.Size(183, 24);
      checkBoxPreSchoolSightHearing.TabIndex = 32;
      checkBoxPreSchoolSightHearing.Text = "Syn / Høre";
      checkBoxPreSchoolSightHearing.UseVisualStyleBackColor = false;
      checkBoxPreSchoolSightHearing.Value = ObdeRa.Framework.choices.undetermined;
      // 
      // checkBoxPreSchoolQuestion
      // 
      checkBoxPreSchoolQuestion.BackColor = System.Drawing.Color.Transparent;
      checkBoxPreSchoolQuestion.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxPreSchoolQuestion.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxPreSchoolQuestion.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxPreSchoolQuestion.Location = new System.Drawing.Point((7), (302));
      checkBoxPreSchoolQuestion.Name = "checkBoxPreSchoolQuestion";
      guiWatcher1.SetNotifyOnChange(checkBoxPreSchoolQuestion, true);
      checkBoxPreSchoolQuestion.Size = new System.Drawing.Size(183, 24);
      checkBoxPreSchoolQuestion.TabIndex = 31;
      checkBoxPreSchoolQuestion.Text = "Spørgeskema";
      checkBoxPreSchoolQuestion.UseVisualStyleBackColor = false;
      checkBoxPreSchoolQuestion.Value = ObdeRa.Framework.choices.undetermined;
      // 
      // checkBoxPreSchoolHealth
      // 
      checkBoxPreSchoolHealth.BackColor = System.Drawing.Color.Transparent;
      checkBoxPreSchoolHealth.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxPreSchoolHealth.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxPreSchoolHealth.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxPreSchoolHealth.Location = new System.Drawing.Point((7), (282));
      checkBoxPreSchoolHealth.Name = "checkBoxPreSchoolHealth";
      guiWatcher1.SetNotifyOnChange(checkBoxPreSchoolHealth, true);
      checkBoxPreSchoolHealth.Size = new System.Drawing.Size(183, 24);
      checkBoxPreSchoolHealth.TabIndex = 30;
      checkBoxPreSchoolHealth.Text = "Sundhedssamtale";
      checkBoxPreSchoolHealth.UseVisualStyleBackColor = false;
      checkBoxPreSchoolHealth.Value = ObdeRa.Framework.choices.undetermined;
      // 
      // checkBoxIntroductorySchooling
      // 
      checkBoxIntroductorySchooling.BackColor = System.Drawing.Color.Transparent;
      checkBoxIntroductorySchooling.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxIntroductorySchooling.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxIntroductorySchooling.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxIntroductorySchooling.Location = new System.Drawing.Point((7), (262));
      checkBoxIntroductorySchooling.Name = "checkBoxIntroductorySchooling";
      guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchooling, true);
      checkBoxIntroductorySchooling.Size = new System.Drawing.Size(183, 24);
      checkBoxIntroductorySchooling.TabIndex = 29;
      checkBoxIntroductorySchooling.Text = "Undersøgelse";
      checkBoxIntroductorySchooling.UseVisualStyleBackColor = false;
      checkBoxIntroductorySchooling.Value = ObdeRa.Framework.choices.undetermined;
      // 
      // checkBoxDevelopment
      // 
      checkBoxDevelopment.BackColor = System.Drawing.Color.Transparent;
      checkBoxDevelopment.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxDevelopment.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxDevelopment.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxDevelopment.Location = new System.Drawing.Point((7), (242));
      checkBoxDevelopment.Name = "checkBoxDevelopment";
      guiWatcher1.SetNotifyOnChange(checkBoxDevelopment, true);
      checkBoxDevelopment.Size = new System.Drawing.Size(183, 24);
      checkBoxDevelopment.TabIndex = 28;
      checkBoxDevelopment.Text = "Udviklingsskema";
      checkBoxDevelopment.UseVisualStyleBackColor = false;
      checkBoxDevelopment.Value = ObdeRa.Framework.choices.undetermined;
      // 
      // checkBoxEightToTenMonthVisit
      // 
      checkBoxEightToTenMonthVisit.BackColor = System.Drawing.Color.Transparent;
      checkBoxEightToTenMonthVisit.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxEightToTenMonthVisit.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxEightToTenMonthVisit.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxEightToTenMonthVisit.Location = new System.Drawing.Point((7), (222));
      checkBoxEightToTenMonthVisit.Name = "checkBoxEightToTenMonthVisit";
      guiWatcher1.SetNotifyOnChange(checkBoxEightToTenMonthVisit, true);
      checkBoxEightToTenMonthVisit.Size = new System.Drawing.Size(183, 24);
      checkBoxEightToTenMonthVisit.TabIndex = 27;
      checkBoxEightToTenMonthVisit.Text = "8-10 mdr. besøg D1";
      checkBoxEightToTenMonthVisit.UseVisualStyleBackColor = false;
      checkBoxEightToTenMonthVisit.Value = ObdeRa.Framework.choices.undetermined;
      // 
      // checkBoxFourToSixMonthVisit
      // 
      checkBoxFourToSixMonthVisit.BackColor = System.Drawing.Color.Transparent;
      checkBoxFourToSixMonthVisit.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxFourToSixMonthVisit.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxFourToSixMonthVisit.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxFourToSixMonthVisit.Location = new System.Drawing.Point((7), (202));
      checkBoxFourToSixMonthVisit.Name = "checkBoxFourToSixMonthVisit";
      guiWatcher1.SetNotifyOnChange(checkBoxFourToSixMonthVisit, true);
      checkBoxFourToSixMonthVisit.Size = new System.Drawing.Size(183, 24);
      checkBoxFourToSixMonthVisit.TabIndex = 26;
      checkBoxFourToSixMonthVisit.Text = "4-6 mdr. besøg C1";
      checkBoxFourToSixMonthVisit.UseVisualStyleBackColor = false;
      checkBoxFourToSixMonthVisit.Value = ObdeRa.Framework.choices.undetermined;
      // 
      // checkBoxTwoToThreeMonthVisit
      // 
      checkBoxTwoToThreeMonthVisit.BackColor = System.Drawing.Color.Transparent;
      checkBoxTwoToThreeMonthVisit.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxTwoToThreeMonthVisit.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxTwoToThreeMonthVisit.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxTwoToThreeMonthVisit.Location = new System.Drawing.Point((7), (182));
      checkBoxTwoToThreeMonthVisit.Name = "checkBoxTwoToThreeMonthVisit";
      guiWatcher1.SetNotifyOnChange(checkBoxTwoToThreeMonthVisit, true);
      checkBoxTwoToThreeMonthVisit.Size = new System.Drawing.Size(183, 24);
      checkBoxTwoToThreeMonthVisit.TabIndex = 25;
      checkBoxTwoToThreeMonthVisit.Text = "2-3 mdr. besøg B1";
      checkBoxTwoToThreeMonthVisit.UseVisualStyleBackColor = false;
      checkBoxTwoToThreeMonthVisit.Value = ObdeRa.Framework.choices.undetermined;
      // 
      // checkBoxEstablishingVisitation
      // 
      checkBoxEstablishingVisitation.BackColor = System.Drawing.Color.Transparent;
      checkBoxEstablishingVisitation.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxEstablishingVisitation.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxEstablishingVisitation.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxEstablishingVisitation.Location = new System.Drawing.Point((7), (162));
      checkBoxEstablishingVisitation.Name = "checkBoxEstablishingVisitation";
      guiWatcher1.SetNotifyOnChange(checkBoxEstablishingVisitation, true);
      checkBoxEstablishingVisitation.Size = new System.Drawing.Size(183, 24);
      checkBoxEstablishingVisitation.TabIndex = 24;
      checkBoxEstablishingVisitation.Text = "Etableringsbesøg A1";
      checkBoxEstablishingVisitation.UseVisualStyleBackColor = false;
      checkBoxEstablishingVisitation.Value = ObdeRa.Framework.choices.undetermined;
      // 
      // checkBoxBasicInfo
      // 
      checkBoxBasicInfo.BackColor = System.Drawing.Color.Transparent;
      checkBoxBasicInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxBasicInfo.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxBasicInfo.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxBasicInfo.Location = new System.Drawing.Point((7), (22));
      checkBoxBasicInfo.Name = "checkBoxBasicInfo";
      guiWatcher1.SetNotifyOnChange(checkBoxBasicInfo, true);
      checkBoxBasicInfo.Size = new System.Drawing.Size(261, 24);
      checkBoxBasicInfo.TabIndex = 13;
      checkBoxBasicInfo.Text = "Stamdata";
      checkBoxBasicInfo.UseVisualStyleBackColor = false;
      checkBoxBasicInfo.Value = ObdeRa.Framework.choices.undetermined;
      // 
      // checkBoxMaternityVisit
      // 
      checkBoxMaternityVisit.BackColor = System.Drawing.Color.Transparent;
      checkBoxMaternityVisit.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxMaternityVisit.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxMaternityVisit.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxMaternityVisit.Location = new System.Drawing.Point((7), (142));
      checkBoxMaternityVisit.Name = "checkBoxMaternityVisit";
      guiWatcher1.SetNotifyOnChange(checkBoxMaternityVisit, true);
      checkBoxMaternityVisit.Size = new System.Drawing.Size(183, 24);
      checkBoxMaternityVisit.TabIndex = 23;
      checkBoxMaternityVisit.Text = "Barsel/Tidl. besøg";
      checkBoxMaternityVisit.UseVisualStyleBackColor = false;
      checkBoxMaternityVisit.Value = ObdeRa.Framework.choices.undetermined;
      // 
      // checkBoxFamilyInfo
      // 
      checkBoxFamilyInfo.BackColor = System.Drawing.Color.Transparent;
      checkBoxFamilyInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxFamilyInfo.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxFamilyInfo.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxFamilyInfo.Location = new System.Drawing.Point((7), (42));
      checkBoxFamilyInfo.Name = "checkBoxFamilyInfo";
      guiWatcher1.SetNotifyOnChange(checkBoxFamilyInfo, true);
      checkBoxFamilyInfo.Size = new System.Drawing.Size(298, 24);
      checkBoxFamilyInfo.TabIndex = 14;
      checkBoxFamilyInfo.Text = "Familieoplysninger og samarbejdspartnere";
      checkBoxFamilyInfo.UseVisualStyleBackColor = false;
      checkBoxFamilyInfo.Value = ObdeRa.Framework.choices.undetermined;
      // 
      // dateTimePickerContinuationRangeEnd
      // 
      dateTimePickerContinuationRangeEnd.CalendarForeColor = System.Drawing.Color.LightGreen;
      dateTimePickerContinuationRangeEnd.CalendarMonthBackground = System.Drawing.Color.White;
      dateTimePickerContinuationRangeEnd.CalendarTitleBackColor = System.Drawing.Color.Green;
      dateTimePickerContinuationRangeEnd.CalendarTitleForeColor = System.Drawing.Color.Black;
      dateTimePickerContinuationRangeEnd.Enabled = false;
      dateTimePickerContinuationRangeEnd.Location = new System.Drawing.Point(431 + (20), 122);
      dateTimePickerContinuationRangeEnd.Name = "dateTimePickerContinuationRangeEnd";
      dateTimePickerContinuationRangeEnd.Size = new System.Drawing.Size(120, 20);
      dateTimePickerContinuationRangeEnd.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Professional;
      dateTimePickerContinuationRangeEnd.TabIndex = 22;
      dateTimePickerContinuationRangeEnd.ValueChanged += new System.EventHandler(dateTimePickerContinuationRangeEnd_ValueChanged);
      // 
      // checkBoxDiet
      // 
      checkBoxDiet.BackColor = System.Drawing.Color.Transparent;
      checkBoxDiet.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxDiet.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxDiet.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxDiet.Location = new System.Drawing.Point((7), (62));
      checkBoxDiet.Name = "checkBoxDiet";
      guiWatcher1.SetNotifyOnChange(checkBoxDiet, true);
      checkBoxDiet.Size = new System.Drawing.Size(104, 24);
      checkBoxDiet.TabIndex = 15;
      checkBoxDiet.Text = "Kost";
      checkBoxDiet.UseVisualStyleBackColor = false;
      checkBoxDiet.Value = ObdeRa.Framework.choices.undetermined;
      // 
      // dateTimePickerContinuationRangeBegin
      // 
      dateTimePickerContinuationRangeBegin.CalendarForeColor = System.Drawing.Color.LightGreen;
      dateTimePickerContinuationRangeBegin.CalendarMonthBackground = System.Drawing.Color.White;
      dateTimePickerContinuationRangeBegin.CalendarTitleBackColor = System.Drawing.Color.Green;
      dateTimePickerContinuationRangeBegin.CalendarTitleForeColor = System.Drawing.Color.Black;
      dateTimePickerContinuationRangeBegin.Enabled = false;
      dateTimePickerContinuationRangeBegin.Location = new System.Drawing.Point(325, 122);
      dateTimePickerContinuationRangeBegin.Name = "dateTimePickerContinuationRangeBegin";
      dateTimePickerContinuationRangeBegin.Size = new System.Drawing.Size(120, 20);
      dateTimePickerContinuationRangeBegin.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Professional;
      dateTimePickerContinuationRangeBegin.TabIndex = 21;
      dateTimePickerContinuationRangeBegin.ValueChanged += new System.EventHandler(dateTimePickerContinuationRangeBegin_ValueChanged);
      // 
      // checkBoxHealth
      // 
      checkBoxHealth.BackColor = System.Drawing.Color.Transparent;
      checkBoxHealth.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxHealth.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxHealth.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxHealth.Location = new System.Drawing.Point((7), (82));
      checkBoxHealth.Name = "checkBoxHealth";
      guiWatcher1.SetNotifyOnChange(checkBoxHealth, true);
      checkBoxHealth.Size = new System.Drawing.Size(455, 24);
      checkBoxHealth.TabIndex = 16;
      checkBoxHealth.Text = "Helbreds- medicin- og undersøgelsesinformationer";
      checkBoxHealth.UseVisualStyleBackColor = false;
      checkBoxHealth.Value = ObdeRa.Framework.choices.undetermined;
      // 
      // checkBoxContinuationRange
      // 
      checkBoxContinuationRange.BackColor = System.Drawing.Color.Transparent;
      checkBoxContinuationRange.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxContinuationRange.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxContinuationRange.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxContinuationRange.Location = new System.Drawing.Point(245, 122);
      checkBoxContinuationRange.Name = "checkBoxContinuationRange";
      checkBoxContinuationRange.Size = new System.Drawing.Size(74, 24);
      checkBoxContinuationRange.TabIndex = 20;
      checkBoxContinuationRange.Text = "Afgræns";
      checkBoxContinuationRange.UseVisualStyleBackColor = false;
      checkBoxContinuationRange.Value = ObdeRa.Framework.choices.undetermined;
      checkBoxContinuationRange.CheckedChanged += new System.EventHandler(checkBoxContinuationRange_CheckedChanged);
      // 
      // checkBoxGrowth
      // 
      checkBoxGrowth.BackColor = System.Drawing.Color.Transparent;
      checkBoxGrowth.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxGrowth.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxGrowth.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxGrowth.Location = new System.Drawing.Point((7), (102));
      checkBoxGrowth.Name = "checkBoxGrowth";
      guiWatcher1.SetNotifyOnChange(checkBoxGrowth, true);
      checkBoxGrowth.Size = new System.Drawing.Size(455, 24);
      checkBoxGrowth.TabIndex = 17;
      checkBoxGrowth.Text = "Væksregistreringer";
      checkBoxGrowth.UseVisualStyleBackColor = false;
      checkBoxGrowth.Value = ObdeRa.Framework.choices.undetermined;
      // 
      // checkBoxContinuationAll
      // 
      checkBoxContinuationAll.BackColor = System.Drawing.Color.Transparent;
      checkBoxContinuationAll.Checked = true;
      checkBoxContinuationAll.CheckState = System.Windows.Forms.CheckState.Checked;
      checkBoxContinuationAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxContinuationAll.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxContinuationAll.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxContinuationAll.Location = new System.Drawing.Point(196, 122);
      checkBoxContinuationAll.Name = "checkBoxContinuationAll";
      checkBoxContinuationAll.Size = new System.Drawing.Size(43, 24);
      checkBoxContinuationAll.TabIndex = 19;
      checkBoxContinuationAll.Text = "Alt";
      checkBoxContinuationAll.UseVisualStyleBackColor = false;
      checkBoxContinuationAll.Value = ObdeRa.Framework.choices.yes;
      checkBoxContinuationAll.CheckedChanged += new System.EventHandler(checkBoxContinuationAll_CheckedChanged);
      // 
      // checkBoxContinuation
      // 
      checkBoxContinuation.BackColor = System.Drawing.Color.Transparent;
      checkBoxContinuation.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxContinuation.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxContinuation.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxContinuation.Location = new System.Drawing.Point((7), (122));
      checkBoxContinuation.Name = "checkBoxContinuation";
      guiWatcher1.SetNotifyOnChange(checkBoxContinuation, true);
      checkBoxContinuation.Size = new System.Drawing.Size(183, 24);
      checkBoxContinuation.TabIndex = 18;
      checkBoxContinuation.Text = "Kontinuation";
      checkBoxContinuation.UseVisualStyleBackColor = false;
      checkBoxContinuation.Value = ObdeRa.Framework.choices.undetermined;
      checkBoxContinuation.CheckedChanged += new System.EventHandler(checkBoxContinuation_CheckedChanged);
      // 
      // buttonCancel
      // 
      buttonCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
      buttonCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
      buttonCancel.DialogResult = System.Windows.Forms.DialogResult.None;
      buttonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      buttonCancel.Location = new System.Drawing.Point(519, 451);
      buttonCancel.Name = "buttonCancel";
      buttonCancel.Size = new System.Drawing.Size(72, 20);
      buttonCancel.TabIndex = 130;
      buttonCancel.Text = "&Annuller";
      buttonCancel.UseVisualStyleBackColor = false;
      buttonCancel.Click += new System.EventHandler(buttonCancel_Click);
      // 
      // buttonPrint
      // 
      buttonPrint.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
      buttonPrint.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
      buttonPrint.DialogResult = System.Windows.Forms.DialogResult.None;
      buttonPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      buttonPrint.Location = new System.Drawing.Point(441, 451);
      buttonPrint.Name = "buttonPrint";
      buttonPrint.Size = new System.Drawing.Size(72, 20);
      buttonPrint.TabIndex = 120;
      buttonPrint.Text = "&Udskriv";
      buttonPrint.UseVisualStyleBackColor = false;
      buttonPrint.Click += new System.EventHandler(buttonPrint_Click);
      // 
      // guiWatcher1
      // 
      guiWatcher1.ContentChanged += new System.EventHandler(guiWatcher1_ContentChanged);
      // 
      // checkBoxMedComMessages
      // 
      checkBoxMedComMessages.BackColor = System.Drawing.Color.Transparent;
      checkBoxMedComMessages.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      checkBoxMedComMessages.Font = new System.Drawing.Font("Verdana", 7F);
      checkBoxMedComMessages.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
      checkBoxMedComMessages.Location = new System.Drawing.Point((7), (362));
      checkBoxMedComMessages.Name = "checkBoxMedComMessages";
      guiWatcher1.SetNotifyOnChange(checkBoxMedComMessages, true);
      checkBoxMedComMessages.Size = new System.Drawing.Size(215, 24);
      checkBoxMedComMessages.TabIndex = 34;
      checkBoxMedComMessages.Text = "MedCom beskeder";
      checkBoxMedComMessages.UseVisualStyleBackColor = false;
      checkBoxMedComMessages.Value = ObdeRa.Framework.choices.undetermined;
      // 
      this.BackColor = System.Drawing.Color.White;
      this.Controls.Add(buttonPrintToDocumentStore);
      this.Controls.Add(checkBoxCheckAll);
      this.Controls.Add(groupBoxChoices);
      this.Controls.Add(buttonCancel);
      this.Controls.Add(buttonPrint);
      this.Controls.Add(panelTop);
      this.Name = "ChildJournalPrintOptionsControl";
      this.Size = new System.Drawing.Size(600, 480);
      panelTop.ResumeLayout(false);
      groupBoxChoices.ResumeLayout(false);
      this.ResumeLayout(false);

    }
    #endregion
    #region Child Controls

    internal System.Windows.Forms.Panel panelTop;

    internal System.Windows.Forms.Label label5;

    /// <summary>
    /// Wired to buttonPrintToDocumentStore_Click. It raises Print with PrintToDocumentStore set to
    /// true.
    /// </summary>
    private PrireRel.ObdeRa.Controls.Button buttonPrintToDocumentStore;

    #endregion
  }
}
