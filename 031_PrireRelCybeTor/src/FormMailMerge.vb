' Lets the user pick a mail-merge template from a combo box that is filled with "mergeFile"
' keywords on load. The merge button copies the chosen item's value and text into two fields, sets
' DialogResult to OK and disposes the form. Callers then read those fields through the two getter
' functions.
Imports PrireRel.CybeTor.Data
Imports PrireRel.General
Imports System.IO

Public Class FormMailMerge
    Inherits CybeTor.Controls.FormSuper

#Region " Windows Form Designer generated code "

    Private Sub FormMailMerge_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = LORVAFENResourcePool.GetString("WTL_APP_NAME") & LORVAFENResourcePool.GetString("WTL_MAILMERGE")
        Try
            ' Any population failure is swallowed, so the combo can stay empty, which the merge
            ' button then reports.
            CType(Data.DataManagerFactory.KeywordDataManager, PrireRel.General.KeywordManager).Populate("mergeFile", ComboTemplet)
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Set only by a successful merge click, so it stays Nothing after a cancel or failure.
    ''' </summary>
    Private DataFileName As String
    Private DataFileLabel As String


    Public Function GetTemplateFileName() As String
        Return DataFileName
    End Function

    Public Function GetTemplateFileLabel() As String
        Return DataFileLabel
    End Function

    Private Sub ButtonMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMerge.Click
        If ComboTemplet.Items.Count = 0 Then
            ErrorProvider.SetError(ComboTemplet, LORVAFENResourcePool.GetString("MSG_SELECT_TEMPLATE"))
            Return
        End If

        Try
            'get the template file name
            Dim fileicon As KeywordItem
            ' With nothing selected, fileicon is Nothing and reading Value throws, which goes to
            ' the catch handler.
            fileicon = CType(ComboTemplet.SelectedItem, KeywordItem)
            DataFileName = fileicon.Value.ToString
            DataFileLabel = fileicon.Text.ToString
            Me.DialogResult = DialogResult.OK
        Catch exp As Exception
            LORVAFENMessageHandler.ShowMessageAndError(LORVAFENResourcePool.GetString("ERR_OPEN_MERGEFILE"), exp, 16)
        Finally
            ' Runs on both success and error.
            Me.Dispose()
        End Try
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose()
    End Sub

#End Region


End Class
