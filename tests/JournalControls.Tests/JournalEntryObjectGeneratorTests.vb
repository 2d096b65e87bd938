Imports System.IO
Imports PrireRel.Journal
Imports PrireRel.Journal.Controls
Imports PrireRel.Journal.Parser

''' <summary>
''' Typed journal text through the parser (keywords of PrireRel.Tests' TestData/JournalKeywords.xml)
''' and on into journal entry rows.
''' </summary>
<TestFixture>
Public Class JournalEntryObjectGeneratorTests

    Private parser As JournalParser

    <OneTimeSetUp>
    Public Sub LoadKeywords()
        Dim dir As String = TestContext.CurrentContext.TestDirectory
        ' The parser is set up through a shared initializer that must run before any JournalParser
        ' is created; both XML files are found relative to the test output directory.
        JournalParser.initialize(Path.Combine(dir, "TestData", "JournalKeywords.xml"),
                                 Path.Combine(dir, "Config", "JournalParserConfig.xml"))
        parser = New JournalParser()
    End Sub

    <Test>
    Public Sub DiagnosisWithInterventionAndMedicationBecomesOneEntry()
        ' One typed line holds a diagnosis, a tooth, an intervention, a drug with its amount and a
        ' quoted note, and the generator turns the parsed entry into rows.
        Dim entries As List(Of JournalEntryObject) = New JournalEntryObjectGenerator().Parse(
            parser.parseEntry("Caries profunda +6 Fyldning med 2 ml Xylocain 'smerter'"))

        Assert.That(entries.Count, [Is].EqualTo(1))
        Dim entry As JournalEntryObject = entries(0)
        Assert.That(entry.DiagnosisClassId, [Is].EqualTo("TMTAA0102"))
        Assert.That(entry.InterventionClassId, [Is].EqualTo("TMTAA0201"))
        ' A row not yet saved gets a negative id, and the first row gets -1.
        Assert.That(entry.DiagnosisGepjId, [Is].EqualTo(-1))
        ' The drug ends up in the row's MaterialList instead of becoming a row of its own.
        Assert.That(entry.MaterialList.Count, [Is].EqualTo(1))
        Assert.That(entry.MaterialList(0).DrugId, [Is].EqualTo("TMTAA2001"))
    End Sub

    <Test>
    Public Sub EachLineGetsItsOwnNegativeIdAndANoteLineTheGenericTextSymbol()
        Dim entries As List(Of JournalEntryObject) = New JournalEntryObjectGenerator().Parse(
            parser.parseEntry("Caries 6+" & vbCrLf & "Ekstraktion OK" & vbCrLf & "'kontrol om et år'"))

        ' Three typed lines give three rows, one per line.
        Assert.That(entries.Count, [Is].EqualTo(3))
        Assert.That(entries(0).DiagnosisGepjId, [Is].EqualTo(-1))
        ' A line with only an intervention still gets a diagnosis class id, "000000".
        Assert.That(entries(1).DiagnosisClassId, [Is].EqualTo("000000"))
        Assert.That(entries(1).InterventionClassId, [Is].EqualTo("TMTAA0202"))
        ' Ids count down one per line, so the lines get -1, -2 and -3.
        Assert.That(entries(1).DiagnosisGepjId, [Is].EqualTo(-2))
        ' A line that is only a quoted text becomes a note row with class TMTAR02, and the quotes
        ' are stripped from the note.
        Assert.That(entries(2).DiagnosisClassId, [Is].EqualTo("TMTAR02"))
        Assert.That(entries(2).Note, [Is].EqualTo("kontrol om et år"))
        Assert.That(entries(2).DiagnosisGepjId, [Is].EqualTo(-3))
    End Sub

End Class
