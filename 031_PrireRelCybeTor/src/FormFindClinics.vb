' A dialog for finding clinics: the user filters by county, clinic type and the dental, ortho and
' primary flags, and matching clinics are listed for picking. On the first Load it fills both
' combo boxes, restores earlier choices from Main.LORVAFENUserConfiguration, and runs a search.
' Later loads only restore the choices. Each search builds a DataFilterList from the controls plus
' any extra filter given to the constructor or FilterList. It saves the choices back to the user
' configuration, then fills ListClinics with items whose Tag holds the clinic object. Closing with
' OK copies SelectedClinic into Tag, and in multi-select mode callers read SelectedClinics.
Imports log4net
Imports PrireRel.Data
Imports PrireRel.Data.Filters
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Clinic.DL
Imports PrireRel.General


Public Class FormFindClinics
    Inherits PrireRel.CybeTor.Controls.FormSuper
    Implements PrireRel.CybeTor.Controls.IFindClinics

    ''' <summary>
    ''' Logger named after the declaring type, found by reflection, so its output is grouped under
    ''' this form's class.
    ''' </summary>
    Public ReadOnly log As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Const KWD_CLINIC_TYPE As String = "clinicType"
    Const WTL_APP_NAME As String = "WTL_APP_NAME"
    Const WTL_SELECT_CLINIC As String = "WTL_SELECT_CLINIC"

    Dim _Textbox As TextBox

    Dim criteria As New General.ClinicNewCriteria

    ''' <summary>
    ''' Tags of the checked rows, in list order. Rows can only be checked when MultiSelect has
    ''' turned CheckBoxes on, and with none checked the result is an empty list, never Nothing.
    ''' </summary>
    ReadOnly Property SelectedClinics() As ArrayList
        Get
            Dim r As New ArrayList()

            If ListClinics.CheckedItems.Count > 0 Then
                For Each t As ListViewItem In ListClinics.CheckedItems
                    r.Add(t.Tag)
                Next
            End If
            Return r
        End Get
    End Property

    ''' <summary>
    ''' Casts the Tag of the first selected row and returns Nothing when no row is selected, so OK
    ''' with no selection yields Nothing.
    ''' </summary>
    ReadOnly Property SelectedClinic() As PrireRel.General.ClinicObject
        Get
            If ListClinics.SelectedItems.Count > 0 Then
                Return CType(ListClinics.SelectedItems(0).Tag, PrireRel.General.ClinicObject)
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' Multi-selection, row checkboxes and the select-all box always switch together. Both
    ''' constructors set it False.
    ''' </summary>
    WriteOnly Property MultiSelect() As Boolean
        Set(ByVal Value As Boolean)
            ListClinics.MultiSelect = Value
            ListClinics.CheckBoxes = Value
            CheckSelectAll.Visible = Value
        End Set
    End Property


    Public Overloads Function ShowDialog() As System.Windows.Forms.DialogResult


        '' Fjern lige alle evt. selected - ellers får vi sikkert en exception
        ListClinics.SelectedItems.Clear()
        Return MyBase.ShowDialog()
    End Function

    ''' <summary>
    ''' Passes the form to the base overload and returns its result as Object. Unlike the
    ''' parameterless overload, it does not clear the selection first.
    ''' </summary>
    Public Overloads Function ShowDialog(ByRef form As Form) As Object
        Return MyBase.ShowDialog(form)
    End Function

    ''' <summary>
    ''' Extra filter appended to every search. It is set by the second constructor or FilterList,
    ''' and Nothing means no extra restriction.
    ''' </summary>
    Private dataFilterList As DataFilterList

    ''' <summary>
    ''' Empties the list and unticks select-all, then queries synchronously on the calling thread.
    ''' </summary>
    Private Sub Search()
        ListClinics.Items.Clear()
        CheckSelectAll.Checked = False
        SearchThreaded()

    End Sub

    ''' <summary>
    ''' Both buttons stay disabled while the query runs, and Finally turns them back on even if the
    ''' data manager throws. The local dataFilterList hides the field of the same name, so the field
    ''' is reached only through Me.
    ''' </summary>
    Private Sub SearchThreaded()
        Try
            Dim r As New ArrayList
            Dim l As ListViewItem

            Dim i As Integer

            Dim keywordItem As KeywordItem
            Dim dataFilterList As New DataFilterList

            ButtonOk.Enabled = False
            ButtonSearchClinics.Enabled = False

            Dim selectedCountyId As Integer?
            ' Index 0 or -1 (after Reset) adds no county filter and saves Nothing, so each search
            ' overwrites the stored preference.
            If ComboBoxCounty.SelectedIndex > 0 Then

                '' Grab selected county
                Dim countyObject As CountyObject = CType(ComboBoxCounty.SelectedItem, CountyObject)

                Dim countyFilter As New SingleFieldFilter("countyCode", countyObject.CountyId)
                dataFilterList.Add(countyFilter)
                selectedCountyId = countyObject.CountyId
            End If
            Main.LORVAFENUserConfiguration.DefaultSearchCountyId = selectedCountyId


            Dim selectedTypeId As Integer?
            If ComboBoxType.SelectedIndex > 0 Then

                '' Grab selected Clinic type
                keywordItem = CType(ComboBoxType.Items(ComboBoxType.SelectedIndex), KeywordItem)

                Dim typeFilter As New SingleFieldFilter("type", keywordItem.Value)
                dataFilterList.Add(typeFilter)
                ' The keyword value is stored as text. For example, a Value of "3" becomes
                ' selectedTypeId 3, and SetSearchPreferences turns 3 back into "3" to find the
                ' item again.
                selectedTypeId = CType(keywordItem.Value, Int32)
            End If
            Main.LORVAFENUserConfiguration.DefaultClinicSearchTypeId = selectedTypeId


            ' An unticked flag adds no filter at all, so it means any value rather than False.
            If CheckBoxIsDental.Checked Then
                Dim dentalFilter As New SingleFieldFilter("isDental", True)
                dataFilterList.Add(dentalFilter)
            End If
            Main.LORVAFENUserConfiguration.DefaultClinicSearchDental = CheckBoxIsDental.Checked
            If CheckBoxIsOrtho.Checked Then
                Dim orthoFilter As New SingleFieldFilter("isOrtho", True)
                dataFilterList.Add(orthoFilter)
            End If
            Main.LORVAFENUserConfiguration.DefaultClinicSearchOrto = CheckBoxIsOrtho.Checked
            If CheckBoxIsPrimary.Checked Then
                Dim isPrimaryFilter As New SingleFieldFilter("isPrimary", True)
                dataFilterList.Add(isPrimaryFilter)
            End If
            Main.LORVAFENUserConfiguration.DefaultClinicSearchPrimary = CheckBoxIsPrimary.Checked

            '' If an Additional Filter is set, add that to our new filterList
            If Not Me.dataFilterList Is Nothing Then
                dataFilterList.AddRange(Me.dataFilterList)
            End If

            Dim dataList As DataList = PrireRel.CybeTor.Data.DataManagerFactory.ClinicDataManager.GetDataList(dataFilterList)

            r = New ArrayList()
            For Each dataObject As Clinic.DL.ClinicObject In dataList
                l = New ListViewItem()
                With dataObject
                    l.Text = .Name
                    l.Tag = dataObject
                    l.SubItems.Add(.StreetAddress)
                    l.SubItems.Add(CStr(.Zip))
                    l.SubItems.Add(.City)
                    l.SubItems.Add(.PhoneNumber)
                    l.SubItems.Add(.ShortName)

                    r.Add(l)
                End With
            Next
            dataList = Nothing


            ' With zero results this declares p(0 To -1), an empty array, and AddRange then adds
            ' nothing. Three clinics give p(0 To 2).
            Dim p(0 To (r.Count - 1)) As ListViewItem

            For i = 0 To (r.Count - 1)
                p(i) = CType(r.Item(i), ListViewItem)
            Next i

            Me.SuspendLayout()
            ListClinics.Items.AddRange(p)
            Me.ResumeLayout()
        Finally
            ButtonOk.Enabled = True
            ButtonSearchClinics.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Must run after LoadCounties and LoadClinicTypes, because it looks up the saved ids among the
    ''' combo items. A saved county or type missing from the items leaves that combo unchanged.
    ''' </summary>
    Private Sub SetSearchPreferences()
        If Not Main.LORVAFENUserConfiguration Is Nothing Then
            If Main.LORVAFENUserConfiguration.DefaultSearchCountyId.HasValue Then
                For Each countyObject As CountyObject In ComboBoxCounty.Items
                    If countyObject.CountyId = Main.LORVAFENUserConfiguration.DefaultSearchCountyId.Value Then
                        ComboBoxCounty.SelectedItem = countyObject
                        Exit For
                    End If
                Next
            Else
                ComboBoxCounty.SelectedIndex = 0
            End If

            If Main.LORVAFENUserConfiguration.DefaultClinicSearchTypeId.HasValue Then
                Dim defaultClinicSearchTypeId As String = Main.LORVAFENUserConfiguration.DefaultClinicSearchTypeId.ToString()
                For Each keywordItem As KeywordItem In ComboBoxType.Items
                    If defaultClinicSearchTypeId.Equals(keywordItem.Value) Then
                        ComboBoxType.SelectedItem = keywordItem
                        Exit For
                    End If
                Next
            End If

            ' Flags are only ever set True here. A False preference leaves the box as it was,
            ' which matters on later loads of the same form.
            If Main.LORVAFENUserConfiguration.DefaultClinicSearchOrto Then
                CheckBoxIsOrtho.Checked = True
            End If

            If Main.LORVAFENUserConfiguration.DefaultClinicSearchDental Then
                CheckBoxIsDental.Checked = True
            End If

            If Main.LORVAFENUserConfiguration.DefaultClinicSearchPrimary Then
                CheckBoxIsPrimary.Checked = True
            End If
        End If
    End Sub

    Private Sub LoadCounties()
        Dim l As New ArrayList

        ' Binds only when the combo is empty, so later calls do not duplicate the counties.
        If ComboBoxCounty.Items.Count = 0 Then
            ComboBoxCounty.Bind(PrireRel.CybeTor.Data.DataManagerFactory.CountyDataManager.GetDataList, "Name", "")
        End If
    End Sub

    Sub LoadClinicTypes()

        PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.Populate(KWD_CLINIC_TYPE, ComboBoxType, "")

    End Sub

    ''' <summary>
    ''' Holds a Boolean in an Object and is tested in Load to tell the first showing from later
    ''' ones.
    ''' </summary>
    Private FirstRun As Object = True

    Sub New()

        '' This call is required by the Windows Form Designer.
        InitializeComponent()

        '' Add any initialization after the InitializeComponent() call
        Me.Width = 640
        Me.Height = 480

        FirstRun = True
        MultiSelect = False
    End Sub

    ''' <summary>
    ''' Same setup as the parameterless constructor, plus an extra filter applied to every search.
    ''' </summary>
    Sub New(ByVal Filter As DataFilterList)

        '' This call is required by the Windows Form Designer.
        InitializeComponent()

        '' Add any initialization after the InitializeComponent() call
        Me.Width = 640
        Me.Height = 480

        FirstRun = True
        MultiSelect = False

        FilterList = Filter


    End Sub

    Public Overloads Property FilterList() As DataFilterList
        Get
            Return dataFilterList
        End Get
        Set(ByVal value As DataFilterList)
            dataFilterList = value
        End Set
    End Property

    Private Sub FormFindClinics_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failed first search is only logged as a warning, so the dialog still opens with an
        ' empty list.
        If FirstRun Then
            LoadCounties()
            LoadClinicTypes()
            SetSearchPreferences()

            Try
                Search()

            Catch ex As Exception
                log.Warn("Something failed during Load of form. Continuing w/o notice.", ex)
            End Try
        Else
            ' A reused form keeps its previous results and only reapplies the saved choices.
            SetSearchPreferences()
        End If

        FirstRun = False
    End Sub

    '*********************************************************************************************************************
    '*	EVENT PROCEDURES 
    '*********************************************************************************************************************

#Region "Event procedures"


    Private Sub ButtonSearchClinics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearchClinics.Click
        Search()
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub ListClinics_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListClinics.DoubleClick
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ListClinics_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListClinics.KeyDown
        ' Enter or Space on the list acts like a double-click and closes with OK.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Space Then
            ListClinics_DoubleClick(Nothing, Nothing)
        End If
    End Sub

    Private Sub ButtonUnselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Applies the select-all state to every row. The boxes are only visible in multi-select mode.
    ''' </summary>
    Private Sub CheckSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckSelectAll.CheckedChanged

        For Each l As ListViewItem In ListClinics.Items
            l.Checked = CheckSelectAll.Checked
        Next
    End Sub

    ''' <summary>
    ''' Index -1 counts as no filter in SearchThreaded. Reset neither runs a search nor changes the
    ''' saved preferences until the next search.
    ''' </summary>
    Private Sub ButtonReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReset.Click
        CheckBoxIsDental.Checked = False
        CheckBoxIsOrtho.Checked = False
        CheckBoxIsPrimary.Checked = False
        ComboBoxCounty.SelectedIndex = -1
        ComboBoxType.SelectedIndex = -1
        ListClinics.SelectedItems.Clear()
    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' Runs only on user changes. It writes Statics.LORVAFENConfiguration, while a search stores
    ''' Main.LORVAFENUserConfiguration. Choosing index 0 leaves the old value.
    ''' </summary>
    Private Sub ComboBoxCounty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxCounty.SelectionChangeCommitted
        log.Debug("Selected: " & ComboBoxCounty.SelectedValue)
        If ComboBoxCounty.SelectedIndex > 0 Then

            '' Grab selected county
            Dim countyObject As CountyObject = CType(ComboBoxCounty.SelectedItem, CountyObject)

            Statics.LORVAFENConfiguration.DefaultSearchCountyId = countyObject.CountyId
        End If
    End Sub

    ''' <summary>
    ''' Escape closes without setting DialogResult. Because the base method is not called, the
    ''' form's KeyDown event is not raised.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyData = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)

        ' Only an OK close fills Tag, and only with the first selected row. Multi-select callers
        ' use SelectedClinics.
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            MyBase.Tag = SelectedClinic
        End If

    End Sub

    ''' <summary>
    ''' Routes the interface's MultiSelect to the class property, so the checkbox and select-all
    ''' settings follow.
    ''' </summary>
    Private WriteOnly Property IFindClinics_MultiSelect() As Boolean Implements PrireRel.CybeTor.Controls.IFindClinics.MultiSelect
        Set(ByVal value As Boolean)
            MultiSelect = value
        End Set
    End Property

#End Region

End Class
