' Loads a Crystal Reports template and feeds it a DataSet built from an XML document, optionally
' typed by an XML schema. It then picks a printer and paper source from configuration and either
' shows the report in the form's viewer or prints it directly. The form keeps one ReportDocument
' at a time in crReportDocument. ShowTemplate releases the previous document, and OnClosing
' releases the current one. The print button uses whatever ShowTemplate last loaded, so
' ShowTemplate must run first for it to print.
Imports System.Xml
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports PrireRel

Public Class PrinterPreview
    ''' <summary>
    ''' Nothing before the first ShowTemplate call and after the form closes.
    ''' </summary>
    Dim crReportDocument As ReportDocument

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region "Methods"

    Public Sub ShowTemplate(ByVal TemplateName As String, ByVal DataSource As XmlDocument, ByVal usePreview As Boolean, ByVal AsCards As Boolean, ByVal subReportNames() As String, Optional ByVal Schema As XmlDocument = Nothing)

        ' The viewer is detached before the old document is closed and disposed, so ShowTemplate
        ' can be called repeatedly on the same form.
        If Not crReportDocument Is Nothing Then
            CrystalReportViewer.ReportSource = Nothing
            crReportDocument.Close()
            crReportDocument.Dispose()
        End If
        crReportDocument = New ReportDocument
        ' The template is loaded from a temporary copy of the file rather than the file itself.
        crReportDocument.Load(TemplateName, OpenReportMethod.OpenReportByTempCopy)

        Dim dataset As New DataSet()
        ' The XML is turned into UTF-8 bytes so DataSet.ReadXml can read it from a stream.
        Dim byteArray() As Byte = System.Text.Encoding.UTF8.GetBytes(DataSource.OuterXml)
        Dim memStream As New System.IO.MemoryStream(byteArray)

        ' Reading the schema first makes ReadXml use its table and column definitions instead of
        ' inferring them from the data.
        If Not Schema Is Nothing Then
            Dim byteArraySchema() As Byte = System.Text.Encoding.UTF8.GetBytes(Schema.OuterXml)
            Dim memStreamSchema As New System.IO.MemoryStream(byteArraySchema)
            dataset.ReadXmlSchema(memStreamSchema)
        End If

        dataset.ReadXml(memStream)

        memStream.Close()
        crReportDocument.SetDataSource(dataset)


        ' With no names given, SubReport0 through SubReport15 are tried, and any name that fails
        ' to open is silently ignored. Up to 16 subreports get the same dataset.
        If subReportNames Is Nothing Then
            For i = 0 To 15 Step 1
                Dim name = "SubReport" & i
                Try
                    Dim subReport = crReportDocument.OpenSubreport(name)
                    If Not subReport Is Nothing Then
                        subReport.SetDataSource(dataset)
                    End If
                Catch ex As Exception

                End Try
            Next

        End If

        ' Nothing entries are skipped, but unlike the loop above no exception is caught here, so a
        ' failure opening a name reaches the caller.
        If Not subReportNames Is Nothing Then
            For Each name As String In subReportNames
                If Not name Is Nothing Then
                    Dim Subreport = crReportDocument.OpenSubreport(name)
                    If Not Subreport Is Nothing Then
                        Subreport.SetDataSource(dataset)
                    End If
                End If
            Next
        End If


        ' A new PrinterSettings starts on the system default printer, which is used unless
        ' configuration names another.
        Dim Settings As New System.Drawing.Printing.PrinterSettings

        crReportDocument.PrintOptions.PrinterName = Settings.PrinterName

        ' Card and normal prints use separately configured printers and paper sources. An empty
        ' printer name keeps the default printer and its default tray.
        If AsCards Then
            If LORVAFENConfiguration.CardPrinterName <> "" Then
                crReportDocument.PrintOptions.PrinterName = LORVAFENConfiguration.CardPrinterName
                Settings.PrinterName = LORVAFENConfiguration.CardPrinterName
                ' Settings is switched to the configured printer first so PaperSources lists that
                ' printer's trays. If no tray name matches, CustomPaperSource stays unset; if
                ' several match, the last one wins.
                For Each source As PaperSource In Settings.PaperSources
                    If source.SourceName = LORVAFENConfiguration.CardPrinterPaperSource Then
                        crReportDocument.PrintOptions.CustomPaperSource = source
                    End If
                Next
            End If
        Else
            If LORVAFENConfiguration.PrinterName <> "" Then
                crReportDocument.PrintOptions.PrinterName = LORVAFENConfiguration.PrinterName
                Settings.PrinterName = LORVAFENConfiguration.PrinterName
                For Each source As PaperSource In Settings.PaperSources
                    If source.SourceName = LORVAFENConfiguration.PrinterPaperSource Then
                        crReportDocument.PrintOptions.CustomPaperSource = source
                    End If
                Next
            End If
        End If

        If usePreview Then
            CrystalReportViewer.ReportSource = crReportDocument
        Else
            ' Prints one collated copy from page 1 to Integer.MaxValue, which covers every page.
            crReportDocument.PrintToPrinter(1, True, 1, Integer.MaxValue)
        End If

    End Sub

    ''' <summary>
    ''' Writes each table name and each row to the console, with a row's fields written back to back
    ''' without separators.
    ''' </summary>
    Private Sub ShowDsContents(ByVal ds As DataSet)
        For Each datatable As DataTable In ds.Tables
            Console.WriteLine("Table name: " & datatable.TableName)
            For Each row As DataRow In datatable.Rows
                ' The number of fields in each row.
                For i As Integer = 0 To row.ItemArray.Length - 1
                    Console.Write(row(i))
                Next
                Console.WriteLine()
            Next
        Next
    End Sub

    ''' <summary>
    ''' Points every table of the given report at the same location string.
    ''' </summary>
    Private Sub SetDatabaseSourceTempFile(ByVal doc As ReportDocument, ByVal DataSource As String)
        ' Loop through each table in the report and set its location.
        Dim crTables As CrystalDecisions.CrystalReports.Engine.Tables
        crTables = doc.Database.Tables

        Dim crTable As CrystalDecisions.CrystalReports.Engine.Table
        For Each crTable In crTables

            crTable.Location = DataSource

        Next



    End Sub

#End Region

#Region "Eventhandlers"

    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub ButtonPrintAndClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrintAndClose.Click
        If Not crReportDocument Is Nothing Then
            ' Prints one collated copy of the loaded report. The form closes whether or not a
            ' document was found.
            crReportDocument.PrintToPrinter(1, True, 1, 999999)
        Else
            MessageBox.Show("Print-dokumentet blev ikke fundet!")
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses the same release sequence as ShowTemplate, then clears the field.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        If Not Me.crReportDocument Is Nothing Then
            CrystalReportViewer.ReportSource = Nothing
            crReportDocument.Close()
            crReportDocument.Dispose()
            crReportDocument = Nothing
        End If
    End Sub

#End Region


End Class
