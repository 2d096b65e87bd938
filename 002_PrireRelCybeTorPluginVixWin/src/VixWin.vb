' Opens the VixWin program for one patient. It reads the program folder and image folder from the
' app settings, then builds a per-patient image folder from slices of the patient id, creating it
' if absent, and starts vixwin.exe with the id, name and folder. If either setting is missing, it
' shows a message and launches nothing.
Imports System.IO
Imports System.Configuration

Public Class VixWin
    Inherits PrireRel.CybeTor.BasePatientPlugin

    Public Overrides Function Execute(PatientId As String, FirstName As String, LastName As String) As Object

        Dim ApplicationPath As String = ""
        Dim ImageDir As String = ""

        Try

            ApplicationPath = ConfigurationManager.AppSettings.Get("VixWinPath")
            ImageDir = ConfigurationManager.AppSettings.Get("VixWinImageDir")

            ' A missing key gives Nothing, but an empty value passes this check.
            If ApplicationPath Is Nothing OrElse ImageDir Is Nothing Then
                Throw New InvalidOperationException("VixWinPath eller VixWinImageDir mangler i konfigurationsfilen.")
            End If

            ' The trailing backslash lets the folder be joined directly to vixwin.exe below;
            ' ImageDir's does the same for the customer folder.
            If Not ApplicationPath.EndsWith("\") Then
                ApplicationPath = ApplicationPath + "\"
            End If
            If Not ImageDir.EndsWith("\") Then
                ImageDir = ImageDir + "\"
            End If

        Catch ex As InvalidOperationException

            MsgBox("Konfigurationsfilen er ikke opsat korrekt." + vbNewLine +
                   ex.Message + vbNewLine + vbNewLine +
                   "Kontakt din lokale system administrator.")

            Return Nothing


        End Try

        Dim PatientName As String = FirstName + "^" + LastName

        ' Spaces also become ^, so the name reaches the program as one argument, since
        ' the name is passed without quotes.
        PatientName = Replace(PatientName, " ", "^")

        Dim Path As String
        Dim Arguments As String
        Dim Customer As String
        Dim Branch As String
        Dim PatientIdNoCustomer As String

        ' For "0112345678", Branch is "01", Customer "2345" and the rest "5678", giving
        ' ImageDir\2345\01\5678. Ids shorter than ten characters make the pieces overlap.
        Customer = Mid(PatientId, 3, 4)
        Branch = Left(PatientId, 2)
        PatientIdNoCustomer = Right(PatientId, 4)

        Path = ImageDir + Customer + "\" + Branch + "\" + PatientIdNoCustomer

        If Not Directory.Exists(Path) Then
            Directory.CreateDirectory(Path)
        End If

        ' A backslash before the closing quote would escape it, so the trailing ones that an
        ' empty PatientId leaves are trimmed.
        Arguments = " -I " + PatientId + " -N " + PatientName + " -P """ + Path.TrimEnd("\"c) + """"

        ' Start does not wait for VixWin to exit, so Execute returns at once.
        System.Diagnostics.Process.Start(ApplicationPath + "vixwin.exe", Arguments)


        Return Nothing


    End Function


    Public Overrides Function GetMenuName() As String

        ' The & makes x the menu's access key.
        Return "Åbn i Vi&xWin"

    End Function

End Class
