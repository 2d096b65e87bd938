' Stress-tests memory by repeatedly showing and closing a patient form, then logging total managed
' memory and booking data-manager counts after each pass. One patient, fetched at construction, is
' reused by every pass, and print routes each message to both the log and the shared status
' handler.
Imports System.Reflection
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Patient.DL
Imports log4net

Public Class FormTech
    Inherits Form
    Private ReadOnly log As ILog = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType)

    Private p As PatientObject

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Comes after InitializeComponent so the text box exists; it uses the designer's initial
        ' text, and later edits to the box don't reload the patient.
        p = PrireRel.CybeTor.Patient.BM.PatientHelper.GetPatientByCPR(TextBoxCPR.Text)
    End Sub

    Private Sub ButtonGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGo.Click
        StatusBarPanel1.Text = "Working..."

        ' CInt throws on non-numeric text; zero or a negative amount runs no passes.
        For i As Integer = 1 To CInt(TextBoxAmount.Text)
            log.Debug("################################" & i & "##################################")
            Dim f As New FormPatient(p)
            f.Show()
            f.Close()
            f.Dispose()

            Main.LORVAFENTools.SaveMemory()
            ' True lets a collection run first, so the figure reflects objects still reachable
            ' after the form's disposal.
            print("Total memory = " & GC.GetTotalMemory(True))
            print("tmtbookingmanager object count=" & DataManagerFactory.BookingDataManager.Count)
            print("tmtbookingtypemanager object count=" & DataManagerFactory.BookingTypeDataManager.Count)
        Next

        print("PatientForm is done showing")

    End Sub
    Public Sub print(ByVal s As String)
        log.Debug(s)
        Main.LORVAFENStatusMessageHandler.SetStatusMessage(s)
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        print("Total memory before print = " & GC.GetTotalMemory(True))
        ' Inclusive bounds give 1001 messages.
        For i As Integer = 0 To 1000
            print("dsfljahsdkfjhaskjdfhalkjsf" & i)
        Next
        Main.LORVAFENTools.SaveMemory()
        print("Total memory after print= " & GC.GetTotalMemory(True))
    End Sub
End Class
