' Shared helpers that take patients or bookings chosen in the UI and pass them on: to a print
' manager with a template read from keywords, to function "M1120" launched through UIPLinker with
' semicolon-separated, CRLF-terminated merge data, to an XML file picked in a save dialog, or to a
' mail merge against a template picked in FormMailMerge. The methods share no state except the
' class logger; each call builds its own MailMerger, dialog or exporter. CreateMergeFile always
' resets the status bar and network indicator on the way out, including when the user cancels or
' merge data fails.
Imports PrireRel


Public Class MailMergeUtil

    Private Shared log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

    Public Shared Sub PrintPatients(ByVal Patients As IEnumerable(Of Patient.DL.PatientObject))
        Dim pm As New PrintManager
        ' PrintData is given an ArrayList here, so the enumerable is first copied into one.
        Dim serializeThese As New ArrayList
        For Each SerializeThis As Patient.DL.PatientObject In Patients
            serializeThese.Add(SerializeThis)
        Next
        ' The template is the keyword "patientPrintingTemplate"; CType throws InvalidCastException
        ' if the keyword manager is not a General.KeywordManager.
        pm.PrintData(serializeThese, New PatientPrintDataGenerator, CType(CybeTor.Data.DataManagerFactory.KeywordDataManager, General.KeywordManager).GetKeyword("patientPrintingTemplate"))
    End Sub

    ''' <summary>
    ''' Only patient ids go to the merger, which builds the CSV itself with ";" between fields and
    ''' vbCrLf between rows. Unlike the booking overload, no Nothing check is made before launching.
    ''' </summary>
    Public Shared Sub LaunchMergeToDigitalPost(ByVal Patients As IEnumerable(Of Patient.DL.PatientObject))
        Dim PatientIds As New List(Of Integer)
        For Each patientItem As Patient.DL.PatientObject In Patients
            PatientIds.Add(patientItem.PatientId)
        Next
        Dim mm As New MailMerger(";", vbCrLf)
        Dim MergeData As String = mm.GetAllMergeData(PatientIds, ";", vbCrLf)
        Dim launchArgs As Framework.FunctionArguments = New Framework.FunctionArguments()
        launchArgs.Add("csvMergeData", MergeData)
        Dim e As New Framework.LaunchFunctionEventAgrs("M1120", launchArgs)
        Framework.Statics.UIPLinker.LaunchUIP(e)
        Dim launchedGUID As Guid = e.LaunchedGuid
    End Sub

    ''' <summary>
    ''' Bookings are passed whole, not reduced to ids.
    ''' </summary>
    Public Shared Sub LaunchMergeToDigitalPost(ByVal Bookings As IEnumerable(Of Booking.DL.BookingObject))
        Dim mm As New MailMerger(";", vbCrLf)
        Dim MergeData As String = mm.GetAllMergeData(Bookings, ";", vbCrLf, False)
        ' Function "M1120" is launched only when merge data came back, so a Nothing result ends
        ' the call with nothing opened.
        If MergeData IsNot Nothing Then
            Dim launchArgs As Framework.FunctionArguments = New Framework.FunctionArguments()
            launchArgs.Add("csvMergeData", MergeData)
            Dim e As New Framework.LaunchFunctionEventAgrs("M1120", launchArgs)
            Framework.Statics.UIPLinker.LaunchUIP(e)
            Dim launchedGUID As Guid = e.LaunchedGuid
        End If

    End Sub

    Public Shared Sub PatientExportToXMLFile(ByVal Patients As IEnumerable(Of Patient.DL.PatientObject))
        Dim MySaveDialog As New SaveFileDialog
        ' A fresh enumerator is used only to test for emptiness; the exporter later enumerates
        ' Patients again from the start.
        If Patients.GetEnumerator.MoveNext = False Then
            ' With no patients the message is shown and nothing else happens; vbCrLf fills
            ' placeholder {0} in the message text.
            CybeTor.LORVAFENMessageHandler.ShowMessage(String.Format(LORVAFENResourcePool.GetString("MSG_NO_PATIENT_SELECTED"), vbCrLf), LORVAFENResourcePool.GetString("WTL_NO_PATIENT_SELECTED"), MessageBoxIcon.Information)
        Else
            MySaveDialog.Title = LORVAFENResourcePool.GetString("WTL_EXPORT_PATIENT")
            MySaveDialog.FileName = "Patient"
            MySaveDialog.Filter = LORVAFENResourcePool.GetString("INFO_SAVE_FORMAT")
            MySaveDialog.FilterIndex = 1
            MySaveDialog.RestoreDirectory = True
            Try
                If (MySaveDialog.ShowDialog() = DialogResult.OK) Then
                    ' Only the first filter entry leads to an export; choosing another entry
                    ' closes the dialog with nothing written.
                    If MySaveDialog.FilterIndex = 1 Then
                        CybeTor.Main.LORVAFENStatusMessageHandler.SetStatusMessage("Starter eksport...")
                        Dim myExporter As New PrireRel.CybeTor.Exporter
                        Dim myXmlDoc As Xml.XmlDocument = myExporter.GetPatientsAsXML(Patients)
                        CybeTor.Main.LORVAFENStatusMessageHandler.SetStatusMessage("Gemmer til fil...")
                        ' Using closes the stream even if Save throws; the exception then reaches
                        ' the Catch below.
                        Using exportStream As System.IO.Stream = MySaveDialog.OpenFile
                            myXmlDoc.Save(exportStream)
                        End Using
                        CybeTor.Main.LORVAFENStatusMessageHandler.SetStatusMessage("Eksport afsluttet.")
                    End If
                End If
            Catch ex As Exception
                ' The chosen file name is put after a line break into placeholder {0} of the error
                ' text, and both message and stack trace go to the log.
                CybeTor.LORVAFENMessageHandler.ShowMessageAndError(String.Format(LORVAFENResourcePool.GetString("ERR_EXPORT"), vbCrLf & MySaveDialog.FileName), ex, MessageBoxIcon.Error)
                log.Error(ex.Message)
                log.Error(ex.StackTrace)
            Finally
                ' Runs on success, cancel and error alike, so the dialog is disposed on every path
                ' through the export branch.
                MySaveDialog.Dispose()
                MySaveDialog = Nothing
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Both arguments are optional and are passed as they are to the merger, so either may be
    ''' Nothing.
    ''' </summary>
    Shared Sub CreateMergeFile(Optional ByVal PatientIds As IEnumerable(Of Integer) = Nothing, Optional ByVal BookingObjects As IEnumerable(Of Booking.DL.BookingObject) = Nothing)
        Try
            Using frmMM As New FormMailMerge
            If frmMM.ShowDialog = DialogResult.OK Then
                ' This path is used only by the non-OOXML merge below.
                Dim MergeFileName As String = PrireRel.Framework.Statics.TMCUser.TempFolder & "\" & LORVAFENConfiguration.GetMergeFileName

                Dim TemplateFileName As String = frmMM.GetTemplateFileName
                ' The parameterless merger serves the legacy path; for OOXML templates it is
                ' replaced by one built with ";" and vbCrLf.
                Dim mm As New MailMerger
                Main.LORVAFENStatusMessageHandler.SetStatusMessage("Vent venligst, henter data...")
                Main.LORVAFENStatusMessageHandler.ShowNetwork(True)
                ' The test ignores case through ToLower: "Brev.DOTX" takes the OOXML path, while
                ' "Brev.doc" goes to MergePatients.
                If TemplateFileName.ToLower.EndsWith(".docx") Or TemplateFileName.ToLower.EndsWith(".dotx") Then
                    mm = New MailMerger(";", vbCrLf)
                    Dim MergeData As String = mm.GetAllMergeData(PatientIds, BookingObjects, ";", vbCrLf, True)
                    ' Nothing means the merge data failed, and the user has already been told.
                    If MergeData Is Nothing Then Exit Sub
                    Dim OMM As New MailMergeNG.MailMergeOOXML(TemplateFileName)
                    ' Every target returned by MergeCSVData is opened in turn.
                    For Each MergeTarget As String In OMM.MergeCSVData(MergeData)
                        ' Mono's shell execute starts no program for a document; xdg-open opens it there.
                        Process.Start(If(Environment.OSVersion.Platform = PlatformID.Unix, New ProcessStartInfo("xdg-open", """" & MergeTarget & """"), New ProcessStartInfo(MergeTarget)))
                    Next
                Else
                    mm.MergePatients(PatientIds, BookingObjects, TemplateFileName, MergeFileName)
                End If
            End If
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' Only ThreadAbortException is caught; any other exception propagates after the
            ' Finally block has run.
            log.Error("Thread was aborted somehow. ", ex)
        Finally
            ' Runs on every exit, including Exit Sub after failed merge data and a cancelled
            ' dialog.
            Main.LORVAFENStatusMessageHandler.ShowNetwork(False)
            Main.LORVAFENStatusMessageHandler.SetStatusMessage("")
        End Try
    End Sub

End Class
