' Imports SCOR registrations for one patient from a CSV file. Every line whose joined id fields
' parse to the given patient id is collected. When several lines match, the one with the latest
' registration date is chosen and passed to MergeRecord. Failures while reading are logged and
' shown to the user, and a file with no match produces a message naming the file.
Imports PrireRel.Journal.Parser
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Text
Public Class SCORImport

    Private Shared ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)


    ''' <summary>
    ''' These are zero-based field positions. GetPatientId joins fields 3 to 7 in order to form the
    ''' id.
    ''' </summary>
    Private Const CPR_FIELD1 As Integer = 3
    Private Const CPR_FIELD2 As Integer = 4
    Private Const CPR_FIELD3 As Integer = 5
    Private Const CPR_FIELD4 As Integer = 6
    Private Const CPR_FIELD5 As Integer = 7

    Private Const REGDATE_FIELD_DD As Integer = 9
    Private Const REGDATE_FIELD_MM As Integer = 10
    Private Const REGDATE_FIELD_YY As Integer = 11


    Public Shared Sub GetRegistrationForPatient(ByVal InputFileName As String, ByVal PatientId As Integer)

        Try
            Dim reader As CSVReader = New CSVReader(InputFileName)

            Dim recordList As New ArrayList
            Dim EOF As Boolean = False

            ' The first line read is never compared with the id, because the loop reads the next
            ' line before testing.
            Dim line As String() = reader.GetCSVLine()
            While (Not line Is Nothing) AndAlso (EOF = False)
                line = reader.GetCSVLine()

                If Not line Is Nothing Then
                    Dim Id As String = GetPatientId(line)
                    Dim parsedId As Integer
                    ' The comparison is numeric, so leading zeros vanish: fields 01, 02, 03, 12,
                    ' 34 give 0102031234, which parses to 102031234. An id above Integer.MaxValue,
                    ' or a short line that yields an empty id, fails TryParse and is skipped.
                    If Integer.TryParse(Id, parsedId) AndAlso parsedId = PatientId Then
                        recordList.Add(line)
                        log.Debug("Found line for patient: " & Id)
                    End If
                End If
            End While

            If recordList.Count > 0 Then
                Dim record As String() = recordList(0)
                If recordList.Count > 1 Then
                    Dim maxDate As DateTime = GetRegistrationDate(record)
                    For Each rec As String() In recordList
                        Dim regDate As DateTime = GetRegistrationDate(rec)
                        ' Records whose date could not be read return DateTime.MinValue and never
                        ' replace the current pick. On equal dates, the earlier line in the file
                        ' is kept.
                        If regDate.CompareTo(DateTime.MinValue) <> 0 AndAlso regDate.CompareTo(maxDate) > 0 Then
                            record = rec
                            maxDate = regDate
                        End If
                    Next
                End If

                log.Debug("Found a line for the current patient ...")
                MergeRecord(record)

            Else
                MessageBox.Show("Der blev ikke fundet registreringer for patienten i filen " & InputFileName & ".")
            End If



        Catch ex As Exception
            log.Error("Import of SCOR data failed with error : " & ex.Message, ex)
            Statics.LORVAFENMessageHandler.ShowMessageAndError("Indlæsning af SCOR-filen fejlede!", ex, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Shared Function ProcessLine(ByVal line As String) As String

    End Function

    Private Shared Function GetPatientId(ByVal record As String()) As String
        If record.Length > CPR_FIELD5 Then
            Return record(CPR_FIELD1) & record(CPR_FIELD2) & record(CPR_FIELD3) & record(CPR_FIELD4) & record(CPR_FIELD5)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns DateTime.MinValue when the line has fewer than 12 fields, or when the day, month and
    ''' year fields do not form a valid date. In the latter case, a message box is shown for each
    ''' such call.
    ''' </summary>
    Private Shared Function GetRegistrationDate(ByVal record As String()) As DateTime
        If record.Length > REGDATE_FIELD_YY Then
            Dim day As Integer
            Dim month As Integer
            Dim year As Integer

            Try
                day = Integer.Parse(record(REGDATE_FIELD_DD))
                month = Integer.Parse(record(REGDATE_FIELD_MM))
                year = Integer.Parse(record(REGDATE_FIELD_YY))
                Dim regDate As DateTime = New DateTime(year, month, day)
                Return regDate
            Catch ex As Exception
                MessageBox.Show("Datafilen indeholder fejl i dato-felterne.")
            End Try
        End If
        Return DateTime.MinValue
    End Function

    Private Shared Function MergeRecord(ByVal record As String()) As String
        Dim sb As New StringBuilder
        For i As Integer = 0 To record.Length - 1
            sb.Append(record(i))
        Next

        Return sb.ToString
    End Function


End Class
