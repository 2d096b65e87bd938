' Lets the user search a "Klass" table for a term and hand the chosen term back to the control
' that opened the form. Each keystroke, checkbox change or activation builds a DataTable filter
' from the search text, the checked columns and the checked type codes. The filter runs on a
' thread-pool thread through a delegate's BeginInvoke. The callback keeps only the newest search's
' rows and marshals them to the UI thread to fill the list view. Selecting a row shows its
' details; confirming sends the row's first-column text to either a ParserInput or a ComboBox,
' depending on which constructor built the form.
Imports PrireRel

Public Class FormFindKlassID

    ''' <summary>
    ''' Each constructor replaces this with a dataset filled by the data provider; its "Klass" table
    ''' feeds both the searches and the detail lookups.
    ''' </summary>
    Private dsGEpj As DataSet = New DataSet("GEpj")
    ''' <summary>
    ''' Only one of ParserInput1 and ComboBox1 is set, depending on the constructor;
    ''' CloseFormAndReturnKlassID chooses the destination by testing ParserInput1 for Nothing.
    ''' </summary>
    Private ParserInput1 As ParserInput
    Private ComboBox1 As ComboBox
    ''' <summary>
    ''' Checkbox handlers search only once this is True, so CheckedChanged events raised inside
    ''' InitializeComponent, before the dataset exists, do not start a search.
    ''' </summary>
    Private FormHasBeenLoaded As Boolean = False


    Private SortColumn As Integer = -1

    ' Declare callback handling.
    Private TargetHandler As SearchKlassHandler = AddressOf GetKlassResults
    Private CallbackHandler As AsyncCallback = AddressOf CollectSearchKlassResults

    ' Only the result of the newest search is shown.
    Private SearchGeneration As Integer = 0

    ''' <summary>
    ''' Brackets a DataColumn-expression wildcard or bracket so LIKE matches it literally; for
    ''' example "50%" becomes "50[%]" and "a*b" becomes "a[*]b".
    ''' </summary>
    Private Shared Function EscapeLikeValue(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder(value.Length)
        For Each c As Char In value
            If c = "["c OrElse c = "]"c OrElse c = "*"c OrElse c = "%"c Then
                sb.Append("[").Append(c).Append("]")
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Braces each SendKeys special character so it is typed literally; for example "a+b(1)"
    ''' becomes "a{+}b{(}1{)}".
    ''' </summary>
    Private Shared Function EscapeSendKeysText(ByVal text As String) As String
        Dim sb As New System.Text.StringBuilder(text.Length)
        For Each c As Char In text
            If "+^%~(){}[]".IndexOf(c) >= 0 Then
                sb.Append("{").Append(c).Append("}")
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function

    Public Sub New(ByVal ParserInputControl As PrireRel.Journal.Controls.ParserInput, _
                ByVal UnidentifiedText As String, _
                ByVal dp As IJournalSearchDataProvider)

        ' Dette kald er påkrævet af Windows Form Designer.
        InitializeComponent()
        FormHasBeenLoaded = True
        ParserInput1 = ParserInputControl

        Dim _ds As DataSet = New DataSet
        dp.PopulateDataset(_ds)
        ' The dataset is assigned before the search text is set, because setting Text can raise
        ' TextChanged and start a search against dsGEpj.
        dsGEpj = _ds

        Me.txtSearchKlassID.Text = UnidentifiedText
    End Sub

    Public Sub New( _
                ByVal ComboBoxControl As ComboBox, _
                ByVal dp As IJournalSearchDataProvider)

        ' Dette kald er påkrævet af Windows Form Designer.
        InitializeComponent()
        FormHasBeenLoaded = True
        ComboBox1 = ComboBoxControl

        Dim _ds As DataSet = New DataSet
        dp.PopulateDataset(_ds)
        dsGEpj = _ds

        ' The combo box's current text becomes the starting search.
        Me.txtSearchKlassID.Text = ComboBox1.Text
    End Sub

#Region "Search functions"

    Private Sub btnSearchKlassID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchKlassID.Click
        SearchKlass()
    End Sub

    Private Sub txtSearchKlassID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchKlassID.TextChanged
        SearchKlass()
    End Sub

    Private Sub FieldsToSearch(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKlassBegreb.CheckedChanged, chkKlassSynonym.CheckedChanged, chkKlassNoegleord.CheckedChanged, chkKlassForklaring.CheckedChanged
        Call RefreshKlassFieldDescriptions()
        If FormHasBeenLoaded Then SearchKlass()
    End Sub

    Private Sub FilterByKlassType(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowKlassDiagnose.CheckedChanged, chkShowKlassIntervention.CheckedChanged, chkShowKlassMateriale.CheckedChanged
        Call RefreshKlassFieldDescriptions()
        If FormHasBeenLoaded Then SearchKlass()
    End Sub

    Private Sub RefreshKlassFieldDescriptions()
        ' Any single unchecked field box clears all four detail labels; they are refilled only
        ' when a list row is selected again.
        If chkKlassNoegleord.Checked = False Or chkKlassSynonym.Checked = False Or chkKlassForklaring.Checked = False Or chkKlassBegreb.Checked = False Then
            Me.lblKlassKlassID.Text = ""
            Me.lblKlassNoegleord.Text = ""
            Me.lblKlassSynonym.Text = ""
            Me.lblKlassForklaring.Text = ""
        End If

        Me.txtSearchKlassID.Focus()
    End Sub

    Private Sub SearchKlass()
        Dim tmpSQLCriteria As String
        UpdateUI(Nothing)
        ' Len returns a non-zero count for any non-empty text, which counts as True.
        If Len(Me.txtSearchKlassID.Text) Then
            ' Wildcards are escaped first, then single quotes are doubled for the filter's string
            ' literal; for example "O'[x" becomes "O''[[]x".
            Dim tmptext As String = Replace(EscapeLikeValue(Me.txtSearchKlassID.Text), "'", "''")
            ' The Begreb='' seed gives the OR chain a first term, so each checked column can
            ' append "OR ...". With only Begreb and the first type checked, text "ab" gives
            ' "(Begreb='' OR Begreb LIKE '%ab%' ) AND (KlassTypeID='TMTAA01' OR KlassTypeID='' OR
            ' KlassTypeID='')".
            tmpSQLCriteria = "(Begreb='' "
            If chkKlassBegreb.Checked Then tmpSQLCriteria = tmpSQLCriteria & "OR Begreb LIKE '%" & tmptext & "%' "
            If chkKlassNoegleord.Checked Then tmpSQLCriteria = tmpSQLCriteria & "OR Noegleord LIKE '%" & tmptext & "%' "
            If chkKlassSynonym.Checked Then tmpSQLCriteria = tmpSQLCriteria & "OR Synonym LIKE '%" & tmptext & "%' "
            If chkKlassForklaring.Checked Then tmpSQLCriteria = tmpSQLCriteria & "OR Forklaring LIKE '%" & tmptext & "%' "
            If chkShowKlassDiagnose.Checked Then
                tmpSQLCriteria = tmpSQLCriteria & ") AND (KlassTypeID='TMTAA01' "
            Else
                ' An unchecked type still adds a KlassTypeID='' term, so the parentheses and ORs
                ' stay well formed whatever combination is checked.
                tmpSQLCriteria = tmpSQLCriteria & ") AND (KlassTypeID='' "
            End If
            If chkShowKlassIntervention.Checked Then
                tmpSQLCriteria = tmpSQLCriteria & "OR KlassTypeID='TMTAA02' "
            Else
                tmpSQLCriteria = tmpSQLCriteria & "OR KlassTypeID='' "
            End If
            If chkShowKlassMateriale.Checked Then
                tmpSQLCriteria = tmpSQLCriteria & "OR KlassTypeID='TMTAA20')"
            Else
                tmpSQLCriteria = tmpSQLCriteria & "OR KlassTypeID='')"
            End If
        Else
            ' With empty text, every row with a non-empty Begreb is listed, limited only by the
            ' type checkboxes.
            tmpSQLCriteria = "(Begreb<>'' "
            If chkShowKlassDiagnose.Checked Then
                tmpSQLCriteria = tmpSQLCriteria & ") AND (KlassTypeID='TMTAA01' "
            Else
                tmpSQLCriteria = tmpSQLCriteria & ") AND (KlassTypeID='' "
            End If
            If chkShowKlassIntervention.Checked Then
                tmpSQLCriteria = tmpSQLCriteria & "OR KlassTypeID='TMTAA02' "
            Else
                tmpSQLCriteria = tmpSQLCriteria & "OR KlassTypeID='' "
            End If
            If chkShowKlassMateriale.Checked Then
                tmpSQLCriteria = tmpSQLCriteria & "OR KlassTypeID='TMTAA20')"
            Else
                tmpSQLCriteria = tmpSQLCriteria & "OR KlassTypeID='')"
            End If
        End If

        ' Delegate populering af resultater til ThreadPool og send callbackmetode.
        ' Callbackmetoden bliver eksekveret, så snart der foreligger et resultat.
        SearchGeneration += 1
        ' The generation travels as AsyncState, so the callback can tell whether a newer search
        ' has started since this one.
        TargetHandler.BeginInvoke(tmpSQLCriteria, CallbackHandler, SearchGeneration)

    End Sub

    Private Delegate Function SearchKlassHandler(ByVal SQLCriteria As String) As DataRow()

    Private Function GetKlassResults(ByVal SQLCriteria As String) As DataRow()
        ' Runs on a thread-pool thread; an exception from Select, such as a malformed filter,
        ' surfaces later at EndInvoke in the callback.
        Return dsGEpj.Tables("Klass").Select(SQLCriteria)
    End Function

    ' Denne metode bliver kaldt, så snart der foreligger et søgeresultat
    Private Sub CollectSearchKlassResults(ByVal iAR As IAsyncResult)
        ' EndInvoke rethrows any exception from GetKlassResults, so a failed search ends in the
        ' message box. A result whose generation no longer matches is dropped.
        Try
            'Collect asynchronous result
            Dim ResultRows As DataRow() = TargetHandler.EndInvoke(iAR)
            'Use the result to update UI elements
            If CInt(iAR.AsyncState) = SearchGeneration Then UpdateUI(ResultRows)
        Catch ex As Exception
            MessageBox.Show("Asyncronous task 'GetKlassResults' failed: " & ex.Message)
        End Try
    End Sub

    ' Update UI
    Public Delegate Sub UpdateUIHandler(ByVal ResultRows As DataRow())
    Private Sub UpdateUI(ByVal ResultRows As DataRow())
        ' Acts only when called off the UI thread, which is the case for the thread-pool callback;
        ' it then queues PopulateListView on the UI thread.
        If Me.InvokeRequired Then
            Dim H As New UpdateUIHandler(AddressOf PopulateListView)
            Dim oParams(0) As Object
            oParams(0) = ResultRows
            Me.BeginInvoke(H, oParams)
        End If
    End Sub

    ' Denne metode bliver kaldt fra UpdateUI()
    Private Sub PopulateListView(ByVal dtrResults As DataRow())
        Try
            Me.lsvKlassSearchResults.BeginUpdate()
            Me.lsvKlassSearchResults.Items.Clear()
            If (dtrResults Is Nothing) = False Then
                Dim dtrPatientRow As DataRow
                Dim i As Integer
                Dim CurrentSort As System.Collections.IComparer = Me.lsvKlassSearchResults.ListViewItemSorter
                Dim lviKlass As ListViewItem
                ' The sorter is detached while rows are added, so items are not re-sorted on each
                ' Add, and it is restored afterwards.
                Me.lsvKlassSearchResults.ListViewItemSorter = Nothing
                For Each dtrPatientRow In dtrResults
                    lviKlass = Me.lsvKlassSearchResults.Items.Add(dtrPatientRow("Begreb").ToString)
                    ' Find matches the view's sort key, so looking up the row's type code locates
                    ' another Klass row; that row's Begreb fills the second column. The third
                    ' column keeps KlassID for later lookups.
                    i = dsGEpj.Tables("Klass").DefaultView.Find(dtrPatientRow("KlassTypeID"))
                    lviKlass.SubItems.Add(dsGEpj.Tables("Klass").DefaultView(i)("Begreb").ToString)
                    lviKlass.SubItems.Add(dtrPatientRow("KlassID").ToString)
                Next
                Me.lsvKlassSearchResults.ListViewItemSorter = CurrentSort
            End If
        Finally
            Me.lsvKlassSearchResults.EndUpdate()
        End Try
    End Sub

#End Region

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnReturnKlassID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturnKlassID.Click
        CloseFormAndReturnKlassID()
    End Sub

    Private Sub lsvKlassSearchResults_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvKlassSearchResults.DoubleClick
        CloseFormAndReturnKlassID()
    End Sub

    Private Sub CloseFormAndReturnKlassID()
        ' The value returned is the first column, the Begreb text, not the KlassID.
        If lsvKlassSearchResults.SelectedItems.Count > 0 Then
            If ParserInput1 IsNot Nothing Then
                ParserInput1.ReturnFromFormFindKlassID(lsvKlassSearchResults.SelectedItems.Item(0).Text)
            Else
                If lsvKlassSearchResults.SelectedItems.Count Then
                    ' The combo box is focused first because SendKeys types into whichever control
                    ' has focus.
                    ComboBox1.Focus()
                    SendKeys.Send(EscapeSendKeysText(lsvKlassSearchResults.SelectedItems.Item(0).Text))
                End If
                ComboBox1.DroppedDown = True
            End If
            Me.Close()
        Else
            MessageBox.Show("Der er ikke valgt noget begreb. " & vbCrLf & vbCrLf & _
                "Vælg et begreb på listen eller tryk 'Annuller' for at vende tilbage uden et valgt begreb.", _
                "Manglende begreb", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub txtSearchKlassID_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchKlassID.KeyUp
        ' Down arrow moves focus from the search box to the list and selects its first row.
        If e.KeyValue = Keys.Down Then
            If lsvKlassSearchResults.Items.Count Then
                lsvKlassSearchResults.Focus()
                lsvKlassSearchResults.Items.Item(0).Selected = True
            End If
        End If

    End Sub

    Private Sub lsvKlassSearchResults_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvKlassSearchResults.SelectedIndexChanged
        If lsvKlassSearchResults.SelectedItems.Count Then
            Dim tmpKlassID As String = lsvKlassSearchResults.SelectedItems.Item(0).SubItems(2).Text
            ' The KlassID stored in the third column is found in the default view, giving the row
            ' that fills the detail labels.
            Dim i As Integer = dsGEpj.Tables("Klass").DefaultView.Find(tmpKlassID)
            Me.lblKlassKlassID.Text = dsGEpj.Tables("Klass").DefaultView(i)("KlassID").ToString
            ' An unchecked field's label is blanked rather than left showing a previous row's
            ' value.
            If chkKlassNoegleord.Checked = True Then Me.lblKlassNoegleord.Text = dsGEpj.Tables("Klass").DefaultView(i)("Noegleord").ToString Else Me.lblKlassNoegleord.Text = ""
            If chkKlassSynonym.Checked = True Then Me.lblKlassSynonym.Text = dsGEpj.Tables("Klass").DefaultView(i)("Synonym").ToString Else Me.lblKlassSynonym.Text = ""
            If chkKlassForklaring.Checked = True Then Me.lblKlassForklaring.Text = dsGEpj.Tables("Klass").DefaultView(i)("Forklaring").ToString Else Me.lblKlassForklaring.Text = ""
        End If
    End Sub

    Private Sub FormFindKlassID_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' Each activation repeats the search, so the list always reflects the current text and
        ' checkboxes.
        If FormHasBeenLoaded Then SearchKlass()
    End Sub

End Class
