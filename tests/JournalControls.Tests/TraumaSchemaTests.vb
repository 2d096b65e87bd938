Imports PrireRel.Journal
Imports PrireRel.Journal.Schemes

''' <summary>
''' The trauma schema's front page as it is handed on to be saved.
''' </summary>
<TestFixture>
Public Class TraumaSchemaTests

    <Test>
    Public Sub TheFrontPageHoldsTheSpaceConditionsOnce()
        Using schema As New TraumaSchema()
            Dim frontPage As JournalInterventionResultObject = schema.GetJournalEntryResultObjects(1)(0)
            Assert.That(frontPage.SubResults.FindAll(Function(r) r.ResultType = "TMTDBAC004").Count, [Is].EqualTo(1))
        End Using
    End Sub

End Class
