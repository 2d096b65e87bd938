' Shows a dialog for choosing a date range with two pickers and hands the chosen dates back to the
' caller. Clicking OK copies both picker values into private fields, sets DialogResult to OK and
' closes the form. The caller then reads the dates back either as DateTime values or as
' day-month-year strings. Until OK is clicked, the fields hold the default DateTime value.
Option Strict On
Option Explicit On
Public Class FormDateRangeSelector
    Inherits System.Windows.Forms.Form

    Private _FromDate As DateTime
    Private _ToDate As DateTime

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Function GetFromDate() As DateTime
        Return _FromDate
    End Function
    ''' <summary>
    ''' Builds an eight-character day+month+year string with no separators. Day 5 and month 3 give
    ''' "05" and "03", so the result is "0503" followed by the year. The year is not padded, so a
    ''' year below 1000 gives a shorter string.
    ''' </summary>
    Public Function GetFromDateAsString() As String
        Dim dtms As DateTime = GetFromDate()
        Dim monStr As String = dtms.Month.ToString()
        Dim dayStr As String = dtms.Day.ToString()
        monStr = dtms.Month.ToString()
        dayStr = dtms.Day.ToString()
        If monStr.Length = 1 Then
            monStr = "0" & monStr
        End If

        If dayStr.Length = 1 Then
            dayStr = "0" & dayStr
        End If
        Return dayStr + monStr + dtms.Year.ToString()

    End Function
    ''' <summary>
    ''' Uses the same day+month+year layout as GetFromDateAsString, applied to the end date.
    ''' </summary>
    Public Function GetToDateAsString() As String
        Dim dtms As DateTime = GetToDate()
        Dim monStr As String = dtms.Month.ToString()
        Dim dayStr As String = dtms.Day.ToString()
        monStr = dtms.Month.ToString()
        dayStr = dtms.Day.ToString()

        If monStr.Length = 1 Then
            monStr = "0" & monStr
        End If

        If dayStr.Length = 1 Then
            dayStr = "0" & dayStr
        End If
        Return dayStr + monStr + dtms.Year.ToString()
    End Function
    Public Function GetToDate() As DateTime
        Return _ToDate
    End Function

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        ' The values are captured here, on OK, so that later changes to the pickers do not affect
        ' what the getters return.
        _FromDate = Me.DateTimePickerFrom.Value
        _ToDate = Me.DateTimePickerTo.Value

        Me.DialogResult = DialogResult.OK

        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' Assigning Nothing to a DateTime gives its default value, DateTime.MinValue, not an empty
        ' value.
        _FromDate = Nothing
        _ToDate = Nothing
    End Sub
End Class
