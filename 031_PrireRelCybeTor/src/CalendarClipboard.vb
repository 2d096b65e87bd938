Imports PrireRel.CybeTor.Framework
Imports PrireRel.CybeTor.UI.Framework
Imports PrireRel.Data
Imports PrireRel.General
Imports PrireRel.CybeTor.Calendar.DL
Imports PrireRel.CybeTor.Calendar
Imports PrireRel.CybeTor.TimeSlots.DL
Imports PrireRel.CybeTor.TimeSlots
Imports PrireRel.CybeTor.Main


''' <summary>
'''  The subclasses of this Clipboard will be working in context
'''  of one column in the calendar views.
''' </summary>
Public MustInherit Class CalendarClipboard : Inherits Clipboard
    ''' <summary>
    ''' Keys for the special-parameter table passed to paste operations.
    ''' </summary>
    Public Const SpecialParams_MinuteOffset As String = "SpecialParams_MinuteOffset"
    Public Const SpecialParams_PasteSpecialStartHour As String = "SpecialParams_PasteSpecialStartHour"
    Public Const SpecialParams_PasteSpecialEndHour As String = "SpecialParams_PasteSpecialEndHour"
    Public Const SpecialParams_PasteSpecialDentistIdArray As String = "SpecialParams_PasteSpecialDentistIdArray"
    Public Const SpecialParams_PasteSpecialSimple As String = "SpecialParams_PasteSpecialSimple"
    Public Const SpecialParams_PasteSpecialSimpleStartTime As String = "SpecialParams_PasteSpecialSimpleStartTime"
    Public Const SpecialParams_PasteSpecialAdvanced As String = "SpecialParams_PasteSpecialAdvanced"
    Public Const SpecialParams_PasteSpecialStartDate As String = "SpecialParams_PasteSpecialStartDate"
    Public Const SpecialParams_PasteSpecialClinicId As String = "SpecialParams_PasteSpecialClinicId"
    Public Const SpecialParams_PasteNormalNewDateAndTime As String = "SpecialParams_PasteNormalNewDateAndTime"
    Public Const SpecialParams_PasteNormalNewDate As String = "SpecialParams_PasteNormalNewDate" 'Used for Advanced NoType paste to calendar
    ''' <summary>
    ''' This value has a space where the other keys use an underscore, so always match it through
    ''' the constant.
    ''' </summary>
    Public Const SpecialParams_Status As String = "SpecialParams Status"

    ''' <summary>
    ''' Constructs an instance of the clipboard.
    ''' </summary>
    Protected Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' <para>Validates if the user wants to move the data.</para>
    ''' </summary>
    ''' <returns>True if data can be moved otherwise false.</returns>
    Protected Function ValidateMoveUpDown() As Boolean
        Dim s As String

        ' With this class's defaults both element texts are Nothing, so the prompt shows only the
        ' count unless a subclass overrides them.
        If ElementCount = 1 Then
            ' + binds tighter than &, so the "?" is joined to the element text before the count is
            ' prepended.
            s = "Er du sikker på at du vil flytte " & ElementCount & " " & GetSingleElementText + "?"
        Else
            s = "Er du sikker på at du vil flytte " & ElementCount & " " & GetMultipleElementsText + "?"
        End If

        If MessageBox.Show(s, "Advarsel", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    '''  Gets the dataManager to be used for copy/paste 
    '''  for this particular type of Clipboard object. 
    ''' </summary>
    ''' <returns>The dataManager to be used for this Clipboard or Nothing if the
    ''' Clipboard ain't using a manager at all.</returns>
    ''' <remarks>You can override this method in the sub-class if you want to
    ''' change the behaviour.</remarks>
    Protected Overrides Function GetDataManager() As DataManager
        Return Nothing
    End Function

    ''' <summary>
    ''' <para>Gets the text used when multiple elements is copied.</para>
    ''' </summary>
    ''' <value>The text used when multiple elements is copied.</value>
    Public Overrides ReadOnly Property GetMultipleElementsText() As Object
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' <para>Gets the text used when single element is copied.</para>
    ''' </summary>
    ''' <value>The text used when one element is copied.</value>
    Public Overrides ReadOnly Property GetSingleElementText() As Object
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    '''  Returns a string containing the names of fields that
    '''  contains the values that is used to identify the target 
    '''  data object when objects already exists in the database
    '''  while using paste (the KeyFields). If no fields are 
    '''  reurned then there exists no key fields.
    ''' </summary>
    ''' <remarks>
    '''  The different Paste commands will use here values
    '''  for their search. The clsDataManager method
    '''  Exists will do a lookup with AND statements between
    '''  the specified fields. Example for a ColumnClipboard:
    '''  return New String(){"Name"} will create a query something 
    '''  like this:
    '''      Name = 'xxxx'
    ''' </remarks>
    Protected Overrides Function KeyFields() As ArrayList
        Return Nothing
    End Function

    ''' <summary>
    ''' <para>Modifies the values of the object that is copied.</para>
    ''' </summary>
    ''' <param name="NewValues">The collection of key/values to be modified in the copied objects.</param>
    ''' <returns>Hashtable</returns>
    Protected Overrides Function ModifyObjectsForPaste(ByRef NewValues As Hashtable) As Hashtable
        Return Nothing
    End Function

    ''' <summary>
    ''' <para>Called after every paste-operation.</para>
    ''' </summary>
    ''' <remarks>This method doesn't do anything as default. A subclass
    '''  that needs it should override this method.</remarks>
    Protected Overrides Sub PostPaste()

    End Sub

End Class
