Namespace Journal.BM
    ''' <summary>
    ''' One item of the 'knapTilSkema' keyword: the SKS code of a journal schema, its display text
    ''' and the SKS codes of the journal diagnosis, diagnosis and intervention the schema records.
    ''' </summary>
    Public Class SchemaClassDescriptor
        Public Sub New(SchemaSKSCode As String, Text As String, JournalDiagnosisSKSCode As String, DiagnosisSKSCode As String, InterventionSKSCode As String)
            Me.SchemaSKSCode = SchemaSKSCode
            Me.Text = Text
            Me.JournalDiagnosisSKSCode = JournalDiagnosisSKSCode
            Me.DiagnosisSKSCode = DiagnosisSKSCode
            Me.InterventionSKSCode = InterventionSKSCode
        End Sub

        Public ReadOnly Property SchemaSKSCode As String
        Public ReadOnly Property Text As String
        Public ReadOnly Property JournalDiagnosisSKSCode As String
        Public ReadOnly Property DiagnosisSKSCode As String
        Public ReadOnly Property InterventionSKSCode As String
    End Class
End Namespace
