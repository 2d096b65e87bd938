''' <summary>
''' Abstract clipboard class.
''' </summary>
Public MustInherit Class Clipboard
    Implements Framework.IClipboard
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public Enum Modes As Byte
        Cut
        Copy
    End Enum

    ''' <summary>Flags whether the clipboard contains cut or copied objects.</summary>
    Public Mode As Modes

    Private _Objects As New ArrayList
    Public UndoManager As UndoManager

    Public ReadOnly Property ElementCount() As Integer Implements Framework.IClipboard.ElementCount
        Get
            If (Objects Is Nothing) Then
                Return 0
            Else
                Return Objects.Count
            End If
        End Get
    End Property

    ''' <summary>
    ''' Clears the clipboard content.
    ''' </summary>
    Public Sub Clear()
        Objects.Clear()
    End Sub

    ''' <summary>
    ''' Adds one or more objects to the clipboard.
    ''' </summary>
    ''' <param name="ClipBoardMode">Flags whether the objects are cut or copied.</param>
    ''' <param name="DataObjects">The objects copied/cut.</param>
    Public Sub Add(ByVal ClipBoardMode As Modes, ByVal DataObjects As ArrayList)
        ' Add replaces the list rather than appending to it. The list passed in is kept by
        ' reference, so cloning and removals in Paste also change the caller's list.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        LORVAFENStatusMessageHandler.SetStatusMessage("Arbejder...", False)

        System.Threading.Thread.Sleep(500)

        ' Stored as given. A Nothing argument fails at the Count below, and makes the Nothing
        ' checks in ElementCount reachable.
        _Objects = DataObjects
        Mode = ClipBoardMode

        Dim c As Integer = Objects.Count

        ' Exactly one element uses the singular text. Zero and several use the plural, e.g. "3 " &
        ' GetMultipleElementsText.
        If (Mode = Modes.Copy) Then
            If (c = 1) Then
                LORVAFENStatusMessageHandler.SetStatusMessage(c & " " & GetSingleElementText & " er klar til kopiering")
            Else
                LORVAFENStatusMessageHandler.SetStatusMessage(c & " " & GetMultipleElementsText & " er klar til kopiering")
            End If
        Else
            If (c = 1) Then
                LORVAFENStatusMessageHandler.SetStatusMessage(c & " " & GetSingleElementText & " er klar til flytning")
            Else
                LORVAFENStatusMessageHandler.SetStatusMessage(c & " " & GetMultipleElementsText & " er klar til flytning")
            End If
        End If

        Cursor.Current = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Ready to be pasted elements. 
    ''' </summary>
    ''' <remarks>If an array is copied to the clipboard, 
    ''' make sure the clipboard elements are valid and 
    ''' ready for pasting.</remarks>
    Public ReadOnly Property Objects() As ArrayList Implements Framework.IClipboard.Objects
        Get
            Return _Objects
        End Get
    End Property

    Public MustOverride ReadOnly Property GetSingleElementText()
    Public MustOverride ReadOnly Property GetMultipleElementsText()

    ''' <summary>
    ''' Paste the contents of the clipboard.
    ''' </summary>
    ''' <param name="NewValues">Values used when pasting the objects.</param>
    ''' <returns>ArrayList with pasted objects.</returns>
    ''' <remarks>
    ''' If the clipboard contains cut objects, they are moved to the new location.
    ''' In case of copy clipboard, call Clone() on all objects,
    ''' then create the objects in the database.
    ''' Set Objects so the form doesn't have to reload the data 
    ''' from the database, can use clipboard objects directly.
    ''' </remarks>
    Public Function Paste(ByVal NewValues As Hashtable) As ArrayList
        ' Reset on every call, so the result holds only objects created by this paste.
        ACopyOfTheCreatedObjects = New ArrayList

        ' Both an empty clipboard and a cancelled paste return Nothing, not an empty list.
        If (Objects.Count = 0) Then
            Return Nothing
        End If

        If (Mode = Modes.Copy) Then
            ' Copy mode works on clones from here on, so the original records are never updated or
            ' recreated. A key of -1 makes Create store a new record, not update the original's.
            For i As Integer = Objects.Count - 1 To 0 Step -1
                Objects(i) = Objects(i).Clone
                Objects(i).UniqueKey = "-1"
            Next
        End If

        OldValues = New ArrayList

        ' OldValues gets one entry per object, in the same order as Objects. The update loop below
        ' removes both at the same index, so they must stay aligned.
        If Mode = Modes.Cut Then
            ' prepare old values for undo manager
            For Each tmpObj As PrireRel.Data.DataObject In Objects
                Dim dict As New Hashtable
                Dim keyFieldList As ArrayList = KeyFields()

                For Each k As String In tmpObj.Items.Keys
                    If Not keyFieldList.Contains(k) Then
                        dict.Add(k, tmpObj.Items.Item(k))
                    End If
                Next

                OldValues.Add(dict)
            Next
        End If

        ' Reset before each call. ModifyObjectsForPaste sets it to True when it saves the objects
        ' itself, and then nothing below is created or updated.
        ModifyObjectsForPasteHandlesUpdate = False
        Dim changes As Hashtable = ModifyObjectsForPaste(NewValues)
        ' Nothing from the subclass means cancel. Nothing has been saved yet, but in copy mode
        ' Objects already holds the clones.
        If (changes Is Nothing) Then
            ' cancelled
            log.Debug("paste is cancelled")
            Return Nothing
        End If

        If Not ModifyObjectsForPasteHandlesUpdate Then
            For i As Integer = Objects.Count - 1 To 0 Step -1
                Dim obj As PrireRel.Data.DataObject = Objects(i)
                If (changes IsNot Nothing AndAlso changes.Count > 0) Then
                    For Each k As String In changes.Keys
                        obj.Items(k) = changes.Item(k)
                    Next
                End If
            Next

            Dim currentObjectCounter As Integer = 1
            Dim countOfObjects As Integer = Objects.Count

            ' Walks backwards so RemoveAt(i) never shifts an index not yet visited. The counter
            ' still rises, so with 3 objects index 2 reports "1 af 3".
            For i As Integer = Objects.Count - 1 To 0 Step -1

                If Mode = Modes.Cut Then

                    LORVAFENStatusMessageHandler.SetStatusMessage("Flytter " & GetSingleElementText & " " & currentObjectCounter & " af " & countOfObjects, False)

                    ' A failed update drops the object from both lists, so undo covers only
                    ' records that actually moved.
                    If GetDataManager.Update(Objects(i)) Is Nothing Then
                        Objects.RemoveAt(i)
                        OldValues.RemoveAt(i)
                    End If
                Else

                    LORVAFENStatusMessageHandler.SetStatusMessage("Kopiere " & GetSingleElementText & " " & currentObjectCounter & " af " & countOfObjects, False)

                    ' The list returned holds what Create gave back, added last index first.
                    ' Objects keeps the clones that were passed in.
                    Dim o As Object = GetDataManager.Create(Objects(i))
                    If (o Is Nothing) Then
                        Objects.RemoveAt(i)
                    Else
                        ACopyOfTheCreatedObjects.Add(o)
                    End If

                End If

                currentObjectCounter = currentObjectCounter + 1

            Next
        End If

        ' Without an UndoManager, cut objects stay on the clipboard, and pasting again updates
        ' them again.
        If Not UndoManager Is Nothing Then
            Select Case Mode
                Case Modes.Cut
                    UndoManager.Add(PrireRel.CybeTor.UndoManager.Actions.Cut, New ArrayList(Me.Objects.ToArray), OldValues) 'objects copy is added since objects arraylist is cleared 
                    ' objects is copied to avoid possible task concurrency problems (objects is referred in another thread)
                    ' and objects is cleared because when "paste" from context strip occurs, its items (the context) should be closed
                    Objects.Clear()
                Case Modes.Copy
                    UndoManager.Add(PrireRel.CybeTor.UndoManager.Actions.Copy, ACopyOfTheCreatedObjects, Nothing)
            End Select
        End If

        PostPaste()
        LORVAFENStatusMessageHandler.SetStatusMessage("", False)
        ' In cut mode nothing in this method fills this list, so a successful cut paste returns an
        ' empty list.
        Return ACopyOfTheCreatedObjects
    End Function

    ''' <summary>
    ''' Cleared by Paste before every ModifyObjectsForPaste call.
    ''' </summary>
    Protected ModifyObjectsForPasteHandlesUpdate As Boolean
    Protected ACopyOfTheCreatedObjects As ArrayList
    Protected OldValues As ArrayList

    ''' <summary>
    ''' Modifies Objects right before contents is pasted into DataManager.
    ''' </summary>
    ''' <param name="NewValues">Values used when pasting the objects.</param>
    Protected MustOverride Function ModifyObjectsForPaste(ByRef NewValues As Hashtable) As Hashtable

    Protected MustOverride Sub PostPaste()

    Protected MustOverride Function GetDataManager() As PrireRel.Data.DataManager

    ''' <summary>
    ''' Fields listed here are left out of the cut undo snapshot.
    ''' </summary>
    Protected MustOverride Function KeyFields() As ArrayList


    ''' <summary>
    ''' Serializes Objects into clipboard, so they may be pasted into another Windows application.
    ''' </summary>
    Private Sub PutInRealClip()
        ' Any failure while writing to the system clipboard is discarded.
        Try
            Dim sbuf As New System.Text.StringBuilder
            Dim dobj As New System.Windows.Forms.DataObject

            For Each obj As PrireRel.Data.DataObject In Objects
                sbuf.Append(obj.XML.InnerXml)
            Next

            dobj.SetData(DataFormats.Text, sbuf.ToString)
            System.Windows.Forms.Clipboard.SetDataObject(dobj)
        Catch ex As Exception
        End Try
    End Sub

End Class
