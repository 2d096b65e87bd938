' Shows and stores the journal settings. LoadItems copies values from the shared and per-user
' configuration into checkboxes, a combo box and a parser input editor, and SaveItems writes the
' checkbox and editor values back. The combo box choice is saved at once by its change handler,
' and the isLoading flag stops that handler from firing while LoadItems fills the list. The parser
' editor is only built in code when the application is running and the user is authenticated.
' Later code that touches the editor checks authentication first.
Imports PrireRel.Framework
Imports PrireRel.Journal
Imports PrireRel.Framework.Collections
Public Class ControlSettingsJournal
    Implements ISettingsControl
    Sub New()
        MyBase.New()
        InitializeComponent()
        ' Init must follow InitializeComponent because InitParser adds the editor to PanelPIStd,
        ' which the designer code creates.
        Init()
    End Sub
    Private Sub Init()
        ' When either condition is false, InitParser is skipped and PIStd is never created.
        If Main.IsRunning AndAlso PrireRel.Framework.Statics.TMCUser.Authenticated Then
            InitParser()
        End If
    End Sub

#Region "Initialisering"


    ''' <summary>
    ''' Values start at 1, so a zero or unmatched stored value falls through to the Case Else
    ''' branches, which choose SpørgBruger.
    ''' </summary>
    Public Enum JournalDefaultAction As Byte
        SpørgBruger = 1
        TilføjAltid = 2
        TilføjAldrig = 3
    End Enum

    ''' <summary>
    ''' Holds one value and caption pair for the combo box. Its property names are bound by string
    ''' in LoadItems, so renaming them silently breaks the binding.
    ''' </summary>
    Private Class ComboboxObj
        Sub New(Valuemember As JournalDefaultAction, DisplayMember As String)
            _ValueMember = Valuemember
            _DisplayMember = DisplayMember
        End Sub
        Private _ValueMember As JournalDefaultAction
        Private _DisplayMember As String
        Public ReadOnly Property ValueMember As JournalDefaultAction
            Get
                Return _ValueMember
            End Get
        End Property
        Public ReadOnly Property DisplayMember As String
            Get
                Return _DisplayMember
            End Get
        End Property
    End Class

#End Region

    Private Sub InitParser()
        ' The journal entry manager supplies the parser's term lists and is also passed to the
        ' editor itself.
        Dim JEM As PrireRel.CybeTor.Journal.BM.Backend.JournalEntryManager = Data.DataManagerFactory.JournalEntryDataManager


        Me.PIStd = New PrireRel.Journal.Controls.ParserInput()

        '
        'PIStd
        '
        Me.PIStd.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PIStd.DebugMode = False
        Me.PIStd.Name = "PIStd"
        Me.PIStd.SyntaxHighlighting = True
        Me.PIStd.TabIndex = 0
        Me.PIStd.Dock = DockStyle.Fill
        Me.PanelPIStd.Controls.Add(Me.PIStd)
        ' Initialize gets six term lists from the manager, the path of JournalParserConfig.xml
        ' inside the configuration folder, and the manager.
        Me.PIStd.Initialize(JEM.ParserDiagnoses, JEM.ParserInterventions, JEM.ParserMedicaments, JEM.ParserMaterialUnits, JEM.ParserLocations, JEM.ParserSoftParts, _
        Statics.LORVAFENConfiguration.ConfigFolder() & "\JournalParserConfig.xml", JEM
        )

        Me.PIStd.UncolorizedChanges = True

    End Sub

#Region "Load/Save"

    Public ReadOnly Property Subject As String Implements ISettingsControl.Subject
        Get
            Return "Journal"
        End Get
    End Property
    Private isLoading As Boolean
    Public Sub LoadItems() Implements ISettingsControl.LoadItems
        ' Setting DataSource and SelectedValue below raises SelectedIndexChanged. This flag makes
        ' the handler ignore those events, so the stored value is not overwritten during loading.
        isLoading = True

        Dim AL As New ArrayList
        ' The list order differs from the enum order. Selection is by value, not by index.
        AL.Add(New ComboboxObj(JournalDefaultAction.SpørgBruger, "Spørg Bruger"))
        AL.Add(New ComboboxObj(JournalDefaultAction.TilføjAldrig, "Tilføj Aldrig"))
        AL.Add(New ComboboxObj(JournalDefaultAction.TilføjAltid, "Tilføj Altid"))
        With Me.ComboBoxDefaultActionOnAddAdmJournalNote
            .DataSource = AL
            .ValueMember = "ValueMember"
            .DisplayMember = "DisplayMember"
            Select Case Statics.LORVAFENConfiguration.JournalDefaultActionOnAddAdmJournalNote
                Case Statics.JournalDefaultAction.SpørgBruger
                    .SelectedValue = JournalDefaultAction.SpørgBruger
                Case Statics.JournalDefaultAction.TilføjAldrig
                    .SelectedValue = JournalDefaultAction.TilføjAldrig
                Case Statics.JournalDefaultAction.TilføjAltid
                    .SelectedValue = JournalDefaultAction.TilføjAltid
                ' An unrecognised stored value is shown as SpørgBruger and also written back to
                ' the configuration, so loading can change the stored setting.
                Case Else
                    .SelectedValue = JournalDefaultAction.SpørgBruger
                    Statics.LORVAFENConfiguration.JournalDefaultActionOnAddAdmJournalNote = Statics.JournalDefaultAction.SpørgBruger
            End Select
        End With


        Me.CheckBoxShowOnlyDiagnoseWithStatusStartet.Checked = Statics.LORVAFENConfiguration.JournalShowOnlyOpen
        Me.CheckBoxOrtoOverview.Checked = Statics.LORVAFENConfiguration.JournalShowOrtoOverview

        ' Without a user configuration, the checkbox is disabled and keeps whatever state it had.
        ' SaveItems skips it too.
        If Main.LORVAFENUserConfiguration Is Nothing Then
            Me.CheckBoxCollateScorRegistrations.Enabled = False
        Else
            Me.CheckBoxCollateScorRegistrations.Enabled = True
            Me.CheckBoxCollateScorRegistrations.Checked = Main.LORVAFENUserConfiguration.JournalCollateScorRegistrations
        End If

        ' PIStd exists only when InitParser ran, which also required Main.IsRunning. This guard
        ' checks authentication alone.
        If PrireRel.Framework.Statics.TMCUser.Authenticated Then
            Me.PIStd.RichTextBoxInput.Text = Statics.LORVAFENConfiguration.JournalStandardElements
        End If

        isLoading = False

    End Sub

    ''' <summary>
    ''' The default action is not saved here, because the combo box handler already wrote it when
    ''' the selection changed.
    ''' </summary>
    Public Sub SaveItems() Implements ISettingsControl.SaveItems
        'Save Configurations
        Statics.LORVAFENConfiguration.JournalShowOnlyOpen = Me.CheckBoxShowOnlyDiagnoseWithStatusStartet.Checked
        Statics.LORVAFENConfiguration.JournalShowOrtoOverview = Me.CheckBoxOrtoOverview.Checked

        If Main.LORVAFENUserConfiguration IsNot Nothing Then
            Main.LORVAFENUserConfiguration.JournalCollateScorRegistrations = Me.CheckBoxCollateScorRegistrations.Checked
        End If

        If PrireRel.Framework.Statics.TMCUser.Authenticated Then
            Statics.LORVAFENConfiguration.JournalStandardElements = Me.PIStd.RichTextBoxInput.Text
        End If

    End Sub

#End Region

    Private Sub ButtonCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCheck.Click
        If Main.IsRunning AndAlso PrireRel.Framework.Statics.TMCUser.Authenticated Then
            Me.PIStd.Focus()
            ' Focuses the editor, then simulates pressing F2 inside it. The keystroke goes to
            ' whichever control has focus when it is processed.
            System.Windows.Forms.SendKeys.Send("{F2}")
        End If
    End Sub
    Private Sub ButtonTerms_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTerms.Click
        If Main.IsRunning AndAlso PrireRel.Framework.Statics.TMCUser.Authenticated Then
            Me.PIStd.Focus()
            ' Same approach, but sends Ctrl+B to the editor.
            System.Windows.Forms.SendKeys.Send("^(b)")
        End If
    End Sub
    Private Sub ComboBoxDefaultActionOnAddAdmJournalNote_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxDefaultActionOnAddAdmJournalNote.SelectedIndexChanged
        If Not isLoading Then
            ' SelectedValue is an Object holding the bound enum value. Each case maps the local
            ' enum to the same-named Statics enum member.
            Select Case Me.ComboBoxDefaultActionOnAddAdmJournalNote.SelectedValue
                Case JournalDefaultAction.SpørgBruger
                    Statics.LORVAFENConfiguration.JournalDefaultActionOnAddAdmJournalNote = Statics.JournalDefaultAction.SpørgBruger
                Case JournalDefaultAction.TilføjAldrig
                    Statics.LORVAFENConfiguration.JournalDefaultActionOnAddAdmJournalNote = Statics.JournalDefaultAction.TilføjAldrig
                Case JournalDefaultAction.TilføjAltid
                    Statics.LORVAFENConfiguration.JournalDefaultActionOnAddAdmJournalNote = Statics.JournalDefaultAction.TilføjAltid
                Case Else
                    Statics.LORVAFENConfiguration.JournalDefaultActionOnAddAdmJournalNote = Statics.JournalDefaultAction.SpørgBruger
            End Select
        End If
    End Sub
End Class
