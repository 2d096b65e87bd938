Imports PrireRel.Journal
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Patient.DL

Public Class JournalQuickButtonHelper

    Private cbm As CybeTor.Journal.BM.ContinuationBusinessManager

    Dim P As PatientObject


    Public Sub New(po As PatientObject)

        P = po
        cbm = CybeTor.Journal.BM.BusinessManagers.continuationBusinessManager(Me.P)
    End Sub


    Public Function CheckStatus(B As PrireRel.Controls.Button) As PrireRel.Controls.Button

        If Not B Is Nothing Then
            If IsSchemaOld(B.Text) Then
                B.BackColor = Color.FromArgb(243, 77, 0)
            Else
                B.BackColor = Color.FromArgb(231, 243, 255)
            End If

        End If

        Return B
    End Function

    Private Function IsSchemaOld(ByVal key As String) As Boolean

        Dim IsOld As Boolean = False
        Dim SKS As String = String.Empty ' SKSCODE
        Dim i As Integer = 0 ' Number of days
        Dim dateSkema As DateTime = Nothing
        'Split Keywords om KL,KSOV,ANDET,SKSCODE i tuple
        Dim s As String = PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.GetKeyword("knapTilSkema").GetItemValue(key)
        Dim keywordtuple As New ArrayList(s.Split(","))

        Dim myList As New ArrayList()
        For Each v As String In keywordtuple
            myList.Add(v.Trim())
        Next

        If myList.Count >= 4 Then SKS = myList.Item(0)
        If myList.Count = 5 Then
            Try
                i = Convert.ToInt32(myList.Item(4))
            Catch
            End Try

        End If

        If i = 0 Then Return False

        If SKS = "TMTDE" Then
            dateSkema = checkLastSCORReg()

            If i = 1 Then
                'See if now not is in new year then It is allowed to add it.
                If dateSkema.Year <> DateTime.Now.Year Then
                    Return True
                Else
                    Return False
                End If
            End If

            'Not only one year allow old SCOR reg. to be in system if time limit is set to something longer than one year.

        Else
            'other markers
            dateSkema = GetLatestSkemaDate(SKS)
        End If

        If DateTime.Today.Subtract(dateSkema).Days >= i Then
            IsOld = True
        End If

        Return IsOld


    End Function


    Private Function checkLastSCORReg() As DateTime

        Dim date1 As DateTime
        Dim scor() As JournalSCORRegistrationObject
        scor = DataManagerFactory.JournalEntryDataManager.FindSCORRegistrations(P.EntityId)

        If Not scor Is Nothing AndAlso scor.Length > 0 Then
            date1 = scor(scor.Length - 1).RegDate
        Else
            date1 = New DateTime(1, 1, 1)
        End If

        Return date1

    End Function


    Public Function GetLatestSkemaDate(ByVal sks As String) As DateTime

        Dim aDates = From ri In cbm.Results
           Where ri.SKSCode = sks
           Select ri.Status.Documented.Date
        ' A schema never made gives the minimum date, so its button alerts (as 024
        ' PatientContextUIPBase.GetLatestSkemaDate does); Max of no dates would throw.
        If Not aDates.Any() Then Return DateTime.MinValue
        Return aDates.Max
    End Function


End Class
