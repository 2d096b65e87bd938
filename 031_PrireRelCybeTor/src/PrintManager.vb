Imports System.Xml
Imports System.Windows.Forms
Imports System.IO
Imports PrireRel.CybeTor.Framework
''' <summary>
''' A class to encapsulate some priting functions.
''' </summary>
Public Class PrintManager
    Private ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    ''' <summary>
    ''' Returns Nothing when the keyword has no items and "cancel" when the user closes the picker.
    ''' Otherwise it returns the value of the chosen item, and a single item is used without asking.
    ''' </summary>
    Public Overridable Function ResolveTemplate(ByVal KW As General.Keyword) As String
        Dim printTemplateName = KW.GetItemValue("Default")

        If KW.Items.Count = 0 Then
            Return Nothing
        ElseIf KW.Items.Count > 1 Then
            ' the user can select which template he wants to use
            Dim selectPrintTemplate As New FormSelectPrintTemplate()
            Dim Item As General.KeywordItem
            ' add the text of every KeywordItem to the combobox
            Dim Names As New ArrayList
            For Each Item In KW.Items
                Names.Add(Item.Text)
            Next
            selectPrintTemplate.SetTemplates(Names)
            If selectPrintTemplate.ShowDialog() = DialogResult.OK Then
                Dim Name As String = CType(selectPrintTemplate.GetTemplates(), String)
                ' The combobox holds item texts, so the chosen text is mapped back to its value
                ' here.
                printTemplateName = KW.GetItemValue(Name)
                selectPrintTemplate.Dispose()
            Else
                selectPrintTemplate.Dispose()
                ' "cancel" is a marker that the keyword overload of PrintData checks for and then
                ' stops quietly.
                Return "cancel"
            End If
        Else
            printTemplateName = KW.Items(0).Value
        End If

        Return printTemplateName
    End Function

    ''' <summary>
    ''' A blank or missing template is reported to the user and nothing is printed. Errors are shown
    ''' and logged, not rethrown.
    ''' </summary>
    Public Sub PrintData(ByVal Data As ArrayList, ByVal PDG As DataPrintGenerator, ByVal TemplateName As String, Optional ByVal AsCards As Boolean = False, Optional ByVal UsePreview As Boolean = True)
        Try
            'If the template name is blank, return..
            If TemplateName = "" Then
                MsgBox("Der er ikke angivet en skabelon. Du kan sætte hvilken skabelon du ønsker at bruge i Indstillinger->Administration")
                Exit Sub
            End If

            'check to see if the file exists..
            If Not File.Exists(TemplateName) Then
                MsgBox("Den valgte skabelon fil ( " & TemplateName & ") kunne ikke findes. " & _
                    "Check at du har adgang til filen hvis den ligger på et netværksdrev, og prøv igen.")
                log.Warn("Unable to find the template: " & TemplateName & ". Is the share not mounted? ")
                Exit Sub
            End If

            'Make a progress form..
            Dim PF As New FormProgress()
            Dim PrintDataXML As XmlDocument = Nothing
            Dim SchemaXML As XmlDocument = Nothing
            Try
                PF.SetProgress(0, Data.Count, 0, "Klargører data til print")

                'Prepare the printdata..
                PrintDataXML = PDG.PrepareDataForPrint(Data, PF)
                SchemaXML = PDG.GetSchema()

                'make sure the user didn't cancel..
                If PF.StepIt() Then
                    Exit Sub
                End If
            Finally
                'We're done with the progress form...
                PF.Dispose()
            End Try

            ' Print it..
            Try
                ' is it xslt based template?
                If TemplateName.EndsWith(".xslt") Then
                    PrireRel.Framework.PrintTools.PrintXslt(PrintDataXML.InnerXml, TemplateName, Framework.Statics.StyleSheetFileName, False)
                Else
                    ' i give the name of the file, so it possible to support other types of output!
                    Dim BP As New PrinterPreview()
                    ' Show the form in Preview mode, depending on $UsePreview
                    BP.ShowTemplate(TemplateName, PrintDataXML, UsePreview, AsCards, Nothing, SchemaXML)
                    ' With preview, the form stays open and the user owns it. Without preview, it
                    ' is only needed for ShowTemplate and is disposed.
                    If (UsePreview = True) Then
                        BP.Show()
                    Else
                        ' dont leave an orphaned form after printing to the hdd...
                        BP.Dispose()
                    End If
                End If
            Catch ex As Exception
                ' This catches print and preview failures, while the outer catch covers data
                ' preparation.
                Statics.LORVAFENMessageHandler.ShowMessageAndError("Udskrift fejlede. Check at printeren er online og der er papir i bakken" & vbNewLine & "Fejlårsag: " & ex.Message, ex, MessageBoxIcon.Error)
                log.Error("Error during print or preview", ex)
            End Try
        Catch ex As Exception
            Statics.LORVAFENMessageHandler.ShowMessageAndError("Udskrift fejlede. Fejlårsag: " & ex.Message, ex, MessageBoxIcon.Error)
            log.Error("Error during print preparation ", ex)
        End Try

    End Sub


    ''' <summary>
    ''' Always prints with preview and never as cards.
    ''' </summary>
    Public Sub PrintData(ByVal Data As ArrayList, ByVal PDG As DataPrintGenerator, ByVal KW As General.Keyword)
        Dim printTemplateName As String = ResolveTemplate(KW)

        If printTemplateName Is Nothing Then
            Framework.Statics.MessageHandler.ShowMessage("Fandt ikke nogen skabeloner.", "Udskrift", MessageBoxIcon.Error)
            Exit Sub
        ElseIf printTemplateName = "cancel" Then
            log.Debug("user cancelled the template choice.")
            Return
        Else
            PrintData(Data, PDG, printTemplateName, False, True)

        End If
    End Sub

End Class
