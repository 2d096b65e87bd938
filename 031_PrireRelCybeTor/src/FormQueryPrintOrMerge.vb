Imports PrireRel.CybeTor.Framework
''' <summary> Asks the user whether the letter should be printed or ,if clicked on multiple letters,
''' merged</summary>
Public Class FormQueryPrintOrMerge
    Inherits Controls.FormSuper


    ''' <summary>
    ''' The parameterless constructor is private, so callers must use the overload that states
    ''' whether XML export is offered.
    ''' </summary>
    Private Sub New()
        InitializeComponent()

        ' The digital post option is enabled only when the GlobalSettings keyword enableNemSMS is
        ' positive.
        Dim enableNemSMS = Data.DataManagerFactory.KeywordDataManager.IsPositive("GlobalSettings", "enableNemSMS")
        RadioButtonDigitalPost.Enabled = enableNemSMS

    End Sub

    ''' <summary>
    '''   creates the dialog
    ''' </summary>
    ''' <param name = "ExportToFileOption"></param>
    Public Sub New(ByVal ExportToFileOption As Boolean)
        ' Runs InitializeComponent and the digital post setting before the XML option is shown or
        ' hidden.
        Me.New()
        If ExportToFileOption Then
            ' show the export to XML radio button
            RadioButtonExportToXMLFile.Visible = True
        Else
            RadioButtonExportToXMLFile.Visible = False
        End If
    End Sub

End Class
