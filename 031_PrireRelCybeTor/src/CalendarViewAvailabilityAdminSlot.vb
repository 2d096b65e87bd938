' Wraps an availability record as a calendar slot whose start and end times come from the record.
' Slots with equal base order are ranked by allocation type, and the sidebar color is chosen from
' that same type. Title, warnings and the status-bar details stay empty.
Imports PrireRel.Data
Imports PrireRel.General
Imports PrireRel.Calendar
Imports PrireRel.CybeTor.Calendar.DL
Imports System.Drawing
Imports PrireRel.CybeTor.Calendar
Imports PrireRel.CybeTor.TimeSlots.DL

Public Class CalendarViewAvailabilityAdminSlot : Inherits CalendarViewDataSlot

    Public Sub New(ByRef D As DataObject, ByRef Column As CalendarViewColumn)
        MyBase.New(D, Column)

        Me.Data = D

        ' The start field is set only when the data is an availability record that is not Nothing.
        If getAvailability() IsNot Nothing Then
            _StartTime = getAvailability().StartTime
        End If
    End Sub

    Public Overrides ReadOnly Property EndTime() As Date
        Get
            Return getAvailability().EndTime
        End Get
    End Property


    Public Overrides ReadOnly Property StartTime() As Date
        Get
            Return getAvailability().StartTime
        End Get
    End Property

    Protected Overrides ReadOnly Property ToolTipString() As String
        Get
            Return "FOO"
        End Get
    End Property

    Public Overrides Sub WriteDetails()
        Main.LORVAFENStatusMessageHandler.SetStatusMessage("", False)
    End Sub

    Protected Overrides ReadOnly Property Title() As String
        Get
            Return ""
        End Get
    End Property


    Protected Overrides ReadOnly Property Warnings() As String
        Get
            Return ""
        End Get
    End Property

    Public Overrides Function CompareTo(ByVal obj As Object) As Integer
        Dim Res As Integer
        Dim i1 As Integer
        Dim i2 As Integer

        ' Allocation type only breaks ties left by the base ordering.
        Res = MyBase.CompareTo(obj)

        If Res = 0 Then
            i1 = CType(Me.Data, AvailabilityObject).AllocationType
            i2 = CType(obj.data, AvailabilityObject).AllocationType

            ' Types 2 to 4 are scaled by ten and the difference is taken in reverse, so higher
            ' values sort first. Example: this slot type 3 gives 30 and the other type 5 gives 5,
            ' so 5 - 30 = -25 puts this slot first.
            If (i1 >= 2) And (i1 <= 4) Then i1 *= 10
            If (i2 >= 2) And (i2 <= 4) Then i2 *= 10

            Return i2 - i1
        Else
            Return Res
        End If

    End Function

    Public Function getAvailability() As AvailabilityObject
        Return CType(Me.Data, AvailabilityObject)
    End Function

    ''' <summary>
    '''  Overrides the base class implementation to provide a
    '''  coloring suited for the Availability
    ''' </summary>
    Public Overrides Sub RecalcSlotInfo()
        ' The base colors are computed first, and then the sidebar color is replaced by type: 1
        ' light green, 4 yellow, 5 blue, 6 purple, any other red.
        MyBase.RecalcSlotInfo()

        If getAvailability.AllocationType = 1 Then
            SidebarColor = Color.LightGreen
        ElseIf getAvailability.AllocationType = 4 Then
            SidebarColor = Color.Yellow
        ElseIf getAvailability.AllocationType = 5 Then
            SidebarColor = Color.Blue
        ElseIf getAvailability.AllocationType = 6 Then
            SidebarColor = Color.Purple
        Else
            SidebarColor = Color.Red
        End If

    End Sub

End Class
