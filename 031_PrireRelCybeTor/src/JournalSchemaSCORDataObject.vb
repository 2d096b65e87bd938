' Converts one record of per-tooth findings, yes/no findings and free-text values to and from a
' tree of JournalInterventionResultObject items. getJournalInterventionResults builds a single
' parent result whose sub results carry one element code each, and setFromResult reads such a tree
' back into the public fields. The fields are the state both methods share: callers fill them
' before writing, and they are filled by reading. The element codes tie each sub result to its
' field in both directions, so the write and read paths must use the same constant for a given
' field.
Imports PrireRel.Journal
Public Class JournalSchemaSCORDataObject
    Inherits JournalSchemaDataObject

    ''' <summary>
    ''' Type code of the parent result. GetResultType returns it as well. Every element code below
    ''' is this code followed by "A" and a three-digit number from 001 to 040.
    ''' </summary>
    Const RESULT_TYPE As String = "TMTDE"

    ''' <summary>
    ''' Codes 001 to 014 are per-location codes. Each one is paired with one ArrayList field, and
    ''' that list yields one sub result per entry.
    ''' </summary>
    Const ELEM_TOOTH_PRESENT As String = "TMTDEA001"
    Const ELEM_TOOTH_FALLENOUT As String = "TMTDEA002"
    Const ELEM_TOOTH_SCOR_CODE_0 As String = "TMTDEA003"
    Const ELEM_TOOTH_SCOR_CODE_1 As String = "TMTDEA004"
    Const ELEM_TOOTH_SCOR_CODE_2 As String = "TMTDEA005"
    Const ELEM_TOOTH_SCOR_CODE_3 As String = "TMTDEA006"
    Const ELEM_TOOTH_SCOR_CODE_4 As String = "TMTDEA007"
    Const ELEM_TOOTH_SCOR_CODE_5 As String = "TMTDEA008"
    Const ELEM_TOOTH_SCOR_CODE_6 As String = "TMTDEA009"
    Const ELEM_TOOTH_SCOR_CODE_7 As String = "TMTDEA010"
    Const ELEM_TOOTH_SCOR_CODE_8 As String = "TMTDEA011"
    Const ELEM_TOOTH_SCOR_CODE_9 As String = "TMTDEA012"
    Const ELEM_TOOTH_GINGIVITIS As String = "TMTDEA013"
    Const ELEM_TOOTH_MARGINALIS As String = "TMTDEA014"


    ''' <summary>
    ''' Codes 015 to 036 are yes/no codes. Each one is paired with one Boolean field and is written
    ''' as exactly one sub result.
    ''' </summary>
    Const ELEM_ERUPTION_ANOMALY As String = "TMTDEA015"
    Const ELEM_ROTATION As String = "TMTDEA016"
    Const ELEM_KIPNING As String = "TMTDEA017"
    Const ELEM_INVERTED As String = "TMTDEA018"
    Const ELEM_EXTREME_MAXIBULAR_OVERBITE As String = "TMTDEA019"
    Const ELEM_MANDIBULAR_OVERBITE As String = "TMTDEA020"
    Const ELEM_DEEP_BITE As String = "TMTDEA021"
    Const ELEM_OPEN_BITE As String = "TMTDEA022"
    Const ELEM_DISTAL_OCCLUSION As String = "TMTDEA023"
    Const ELEM_MESSIAL_OCCLUSION As String = "TMTDEA024"
    Const ELEM_CROSSBITE As String = "TMTDEA025"
    Const ELEM_SCISSORBITE As String = "TMTDEA026"

    Const ELEM_MIDDLE_LINE_DISPLACEMENT As String = "TMTDEA027"
    Const ELEM_FORCEFULLY_DISPLACEMENT As String = "TMTDEA028"
    Const ELEM_EXTREME_SPACE_PROBLEMS_UPPERJAW As String = "TMTDEA029"
    Const ELEM_EXTREME_SPACE_PROBLEMS_LOWERJAW As String = "TMTDEA030"
    Const ELEM_EXTREME_SPACE_SURPLUS_UPPERJAW As String = "TMTDEA031"
    Const ELEM_EXTREME_SPACE_SURPLUS_LOWERJAW As String = "TMTDEA032"
    Const ELEM_ORALE_HABBITS As String = "TMTDEA033"

    Const ELEM_DIASTEMA_MEDIALE As String = "TMTDEA034"
    Const ELEM_HYPODONTIA As String = "TMTDEA035"
    Const ELEM_OLIGODONTIA As String = "TMTDEA036"

    ''' <summary>
    ''' Codes 037 to 040 are free-text codes. Each one is paired with one String field.
    ''' </summary>
    Const ELEM_OR_NECESSARY As String = "TMTDEA037"
    Const ELEM_VARIABLE As String = "TMTDEA038"
    Const ELEM_DISP_CODE As String = "TMTDEA039"
    Const ELEM_STATISTICS As String = "TMTDEA040"


    ''' <summary>
    ''' Each list holds location ids. getJournalInterventionResults iterates every list "As
    ''' Integer", so each element must convert to Integer or the loop throws at run time.
    ''' setFromResult fills these lists with AnatomiId values. An empty list produces no sub results
    ''' for its code.
    ''' </summary>
    Public ToothPresent As New ArrayList
    Public ToothFallenout As New ArrayList
    Public ScorCode0 As New ArrayList
    Public ScorCode1 As New ArrayList
    Public ScorCode2 As New ArrayList
    Public ScorCode3 As New ArrayList
    Public ScorCode4 As New ArrayList
    Public ScorCode5 As New ArrayList
    Public ScorCode6 As New ArrayList
    Public ScorCode7 As New ArrayList
    Public ScorCode8 As New ArrayList
    Public ScorCode9 As New ArrayList
    Public Gingivitis As New ArrayList
    Public Marginalis As New ArrayList

    ''' <summary>
    ''' The flags start as False. Each flag is always written, whether True or False. When a flag's
    ''' code is absent from the input, setFromResult leaves its current value unchanged.
    ''' </summary>
    Public EruptionAnomaly As Boolean = False
    Public Kipning As Boolean = False
    Public Rotation As Boolean = False
    Public Inverted As Boolean = False
    Public ExtremeMaxibularOverbite As Boolean = False
    Public MandibularOverbite As Boolean = False
    Public DeepBite As Boolean = False
    Public OpenBite As Boolean = False
    Public DistalOcclusion As Boolean = False
    Public MessialOcclusion As Boolean = False
    Public CrossBite As Boolean = False
    Public ScissorBite As Boolean = False
    Public MiddleLineDisplacement As Boolean = False
    Public ForcefullyDisplayment As Boolean = False
    Public ExtremeSpaceProblemsUpperjaw As Boolean = False
    Public ExtremeSpaceProblemsLowerjaw As Boolean = False
    Public ExtremeSpaceSurplusUpperjaw As Boolean = False
    Public ExtremeSpaceSurplusLowerjaw As Boolean = False
    Public OralHabbits As Boolean = False
    Public DiastemaMediale As Boolean = False
    Public Hypodontia As Boolean = False
    Public Oligodontia As Boolean = False

    ''' <summary>
    ''' The strings start as Nothing. They are still written as sub results when unset, so the
    ''' reader gets whatever StrSimple makes of Nothing.
    ''' </summary>
    Public OrNecessary As String
    Public Variable As String
    Public DispCode As String
    Public Statistics As String

    ''' <summary>
    ''' Builds the parent result and appends sub results in a fixed order: every per-location list
    ''' (codes 001 to 014), then all 22 flags, then the 4 strings. The sub-result count is therefore
    ''' 26 plus the total number of list entries. For example, two present teeth and one gingivitis
    ''' entry give 29 sub results.
    ''' </summary>
    Public Overrides Function getJournalInterventionResults() As JournalInterventionResultObject()

        Dim JIRO As New JournalInterventionResultObject
        JIRO.ResultType = RESULT_TYPE
        JIRO.SubResults = New List(Of JournalInterventionResultObject)

        ' One variable is reused for every location entry. Only its Result is kept after each
        ' iteration, so the object can be overwritten safely.
        Dim LBS As ArcheTypes.LocationBinarySimple

        ' Each entry becomes its own sub result with a fixed True value and the entry as its
        ' location. For example, ToothPresent = {11, 12} adds two TMTDEA001 sub results, one for
        ' location 11 and one for location 12. Membership in the list is the only thing recorded.
        For Each i As Integer In ToothPresent
            LBS = New ArcheTypes.LocationBinarySimple(ELEM_TOOTH_PRESENT, True, i)
            JIRO.SubResults.Add(LBS.Result)
        Next

        For Each i As Integer In ToothFallenout
            LBS = New ArcheTypes.LocationBinarySimple(ELEM_TOOTH_FALLENOUT, True, i)
            JIRO.SubResults.Add(LBS.Result)
        Next

        ' The ten ScorCode lists follow the same pattern as the list above, each under its own
        ' code. A location that appears in several lists produces one sub result per list.
        For Each i As Integer In ScorCode0
            LBS = New ArcheTypes.LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_0, True, i)
            JIRO.SubResults.Add(LBS.Result)
        Next

        For Each i As Integer In ScorCode1
            LBS = New ArcheTypes.LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_1, True, i)
            JIRO.SubResults.Add(LBS.Result)
        Next

        For Each i As Integer In ScorCode2
            LBS = New ArcheTypes.LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_2, True, i)
            JIRO.SubResults.Add(LBS.Result)
        Next

        For Each i As Integer In ScorCode3
            LBS = New ArcheTypes.LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_3, True, i)
            JIRO.SubResults.Add(LBS.Result)
        Next

        For Each i As Integer In ScorCode4
            LBS = New ArcheTypes.LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_4, True, i)
            JIRO.SubResults.Add(LBS.Result)
        Next

        For Each i As Integer In ScorCode5
            LBS = New ArcheTypes.LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_5, True, i)
            JIRO.SubResults.Add(LBS.Result)
        Next

        For Each i As Integer In ScorCode6
            LBS = New ArcheTypes.LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_6, True, i)
            JIRO.SubResults.Add(LBS.Result)
        Next

        For Each i As Integer In ScorCode7
            LBS = New ArcheTypes.LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_7, True, i)
            JIRO.SubResults.Add(LBS.Result)
        Next

        For Each i As Integer In ScorCode8
            LBS = New ArcheTypes.LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_8, True, i)
            JIRO.SubResults.Add(LBS.Result)
        Next

        For Each i As Integer In ScorCode9
            LBS = New ArcheTypes.LocationBinarySimple(ELEM_TOOTH_SCOR_CODE_9, True, i)
            JIRO.SubResults.Add(LBS.Result)
        Next

        ' Gingivitis and Marginalis are written after the ten ScorCode lists, still in code order
        ' 013 and 014.
        For Each i As Integer In Gingivitis
            LBS = New ArcheTypes.LocationBinarySimple(ELEM_TOOTH_GINGIVITIS, True, i)
            JIRO.SubResults.Add(LBS.Result)
        Next

        For Each i As Integer In Marginalis
            LBS = New ArcheTypes.LocationBinarySimple(ELEM_TOOTH_MARGINALIS, True, i)
            JIRO.SubResults.Add(LBS.Result)
        Next

        ' The flags are written unconditionally and in code-number order, not in field order. For
        ' example, Rotation (016) comes before Kipning (017) even though Kipning is declared
        ' first.
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_ERUPTION_ANOMALY, EruptionAnomaly).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_ROTATION, Rotation).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_KIPNING, Kipning).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_INVERTED, Inverted).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_EXTREME_MAXIBULAR_OVERBITE, ExtremeMaxibularOverbite).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_MANDIBULAR_OVERBITE, MandibularOverbite).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_DEEP_BITE, DeepBite).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_OPEN_BITE, OpenBite).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_DISTAL_OCCLUSION, DistalOcclusion).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_MESSIAL_OCCLUSION, MessialOcclusion).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_CROSSBITE, CrossBite).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_SCISSORBITE, ScissorBite).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_MIDDLE_LINE_DISPLACEMENT, MiddleLineDisplacement).Result)
        ' The field ForcefullyDisplayment is paired with ELEM_FORCEFULLY_DISPLACEMENT. The code
        ' relies on this pairing, not on the spelling of either name.
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_FORCEFULLY_DISPLACEMENT, ForcefullyDisplayment).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_EXTREME_SPACE_PROBLEMS_UPPERJAW, ExtremeSpaceProblemsUpperjaw).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_EXTREME_SPACE_PROBLEMS_LOWERJAW, ExtremeSpaceProblemsLowerjaw).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_EXTREME_SPACE_SURPLUS_UPPERJAW, ExtremeSpaceSurplusUpperjaw).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_EXTREME_SPACE_SURPLUS_LOWERJAW, ExtremeSpaceSurplusLowerjaw).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_ORALE_HABBITS, OralHabbits).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_DIASTEMA_MEDIALE, DiastemaMediale).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_HYPODONTIA, Hypodontia).Result)
        JIRO.SubResults.Add(New ArcheTypes.BinarySimple(ELEM_OLIGODONTIA, Oligodontia).Result)

        ' The free-text values are written last and unconditionally, as codes 037 to 040.
        JIRO.SubResults.Add(New ArcheTypes.StrSimple(ELEM_OR_NECESSARY, OrNecessary).Result)
        JIRO.SubResults.Add(New ArcheTypes.StrSimple(ELEM_VARIABLE, Variable).Result)
        JIRO.SubResults.Add(New ArcheTypes.StrSimple(ELEM_DISP_CODE, DispCode).Result)
        JIRO.SubResults.Add(New ArcheTypes.StrSimple(ELEM_STATISTICS, Statistics).Result)


        ' Returns a one-element array. This matches setFromResult, which reads only element 0.
        Return {JIRO}
    End Function

    ''' <summary>
    ''' Gives the same code as the ResultType set on the parent in getJournalInterventionResults.
    ''' </summary>
    Protected Overrides Function GetResultType() As String
        Return RESULT_TYPE
    End Function

    ''' <summary>
    ''' Fills the fields from the sub results of the first element. The lists are only ever appended
    ''' to and are never cleared first. Calling this twice on the same instance, or on an instance
    ''' whose lists already hold entries, therefore duplicates locations. Flags and strings are
    ''' simply overwritten.
    ''' </summary>
    Public Overrides Sub setFromResult(JIROS As JournalInterventionResultObject())

        Dim LBS As ArcheTypes.LocationBinarySimple

        ' An empty or Nothing array, or a first element with no SubResults list, throws at this
        ' point. Any elements after index 0 are ignored.
        Dim JIROL As List(Of JournalInterventionResultObject) = JIROS(0).SubResults

        ' Sorts the caller's list in place, because JIROL is the same List object as
        ' JIROS(0).SubResults, not a copy. The order the sorter produces decides the order of ids
        ' within each list. It also decides which sub result wins when a flag or string code
        ' occurs more than once.
        JIROL.Sort(New InterventionResultSorter)
        ' Every sub result is compared against all 40 codes through separate If blocks rather than
        ' ElseIf. Since the codes are distinct, at most one block matches. A sub result whose code
        ' matches none of them is skipped without error.
        For Each JIRO As JournalInterventionResultObject In JIROL

            ' Only the location is read back here, as AnatomiId. The binary value that was written
            ' as True is not inspected, so any sub result with this code counts as a present
            ' tooth.
            If JIRO.ResultType = ELEM_TOOTH_PRESENT Then
                LBS = New ArcheTypes.LocationBinarySimple(JIRO)
                ToothPresent.Add(LBS.AnatomiId)
            End If

            If JIRO.ResultType = ELEM_TOOTH_FALLENOUT Then
                LBS = New ArcheTypes.LocationBinarySimple(JIRO)
                ToothFallenout.Add(LBS.AnatomiId)
            End If

            ' The ScorCode blocks mirror the write loops one to one. Changing a code constant
            ' affects both directions at once.
            If JIRO.ResultType = ELEM_TOOTH_SCOR_CODE_0 Then
                LBS = New ArcheTypes.LocationBinarySimple(JIRO)
                ScorCode0.Add(LBS.AnatomiId)
            End If

            If JIRO.ResultType = ELEM_TOOTH_SCOR_CODE_1 Then
                LBS = New ArcheTypes.LocationBinarySimple(JIRO)
                ScorCode1.Add(LBS.AnatomiId)
            End If

            If JIRO.ResultType = ELEM_TOOTH_SCOR_CODE_2 Then
                LBS = New ArcheTypes.LocationBinarySimple(JIRO)
                ScorCode2.Add(LBS.AnatomiId)
            End If

            If JIRO.ResultType = ELEM_TOOTH_SCOR_CODE_3 Then
                LBS = New ArcheTypes.LocationBinarySimple(JIRO)
                ScorCode3.Add(LBS.AnatomiId)
            End If

            If JIRO.ResultType = ELEM_TOOTH_SCOR_CODE_4 Then
                LBS = New ArcheTypes.LocationBinarySimple(JIRO)
                ScorCode4.Add(LBS.AnatomiId)
            End If

            If JIRO.ResultType = ELEM_TOOTH_SCOR_CODE_5 Then
                LBS = New ArcheTypes.LocationBinarySimple(JIRO)
                ScorCode5.Add(LBS.AnatomiId)
            End If

            If JIRO.ResultType = ELEM_TOOTH_SCOR_CODE_6 Then
                LBS = New ArcheTypes.LocationBinarySimple(JIRO)
                ScorCode6.Add(LBS.AnatomiId)
            End If

            If JIRO.ResultType = ELEM_TOOTH_SCOR_CODE_7 Then
                LBS = New ArcheTypes.LocationBinarySimple(JIRO)
                ScorCode7.Add(LBS.AnatomiId)
            End If

            If JIRO.ResultType = ELEM_TOOTH_SCOR_CODE_8 Then
                LBS = New ArcheTypes.LocationBinarySimple(JIRO)
                ScorCode8.Add(LBS.AnatomiId)
            End If

            If JIRO.ResultType = ELEM_TOOTH_SCOR_CODE_9 Then
                LBS = New ArcheTypes.LocationBinarySimple(JIRO)
                ScorCode9.Add(LBS.AnatomiId)
            End If
            If JIRO.ResultType = ELEM_TOOTH_GINGIVITIS Then
                LBS = New ArcheTypes.LocationBinarySimple(JIRO)
                Gingivitis.Add(LBS.AnatomiId)
            End If

            If JIRO.ResultType = ELEM_TOOTH_MARGINALIS Then
                LBS = New ArcheTypes.LocationBinarySimple(JIRO)
                Marginalis.Add(LBS.AnatomiId)
            End If

            ' Each flag takes the BinaryValue of the matching sub result. If the code occurs
            ' twice, the later one in sorted order wins. If it is absent, the field keeps its
            ' existing value, which is False on a new instance.
            If JIRO.ResultType = ELEM_ERUPTION_ANOMALY Then
                EruptionAnomaly = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_ROTATION Then
                Rotation = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_KIPNING Then
                Kipning = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_INVERTED Then
                Inverted = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_EXTREME_MAXIBULAR_OVERBITE Then
                ExtremeMaxibularOverbite = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_MANDIBULAR_OVERBITE Then
                MandibularOverbite = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_DEEP_BITE Then
                DeepBite = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_OPEN_BITE Then
                OpenBite = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_DISTAL_OCCLUSION Then
                DistalOcclusion = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_MESSIAL_OCCLUSION Then
                MessialOcclusion = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_CROSSBITE Then
                CrossBite = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_SCISSORBITE Then
                ScissorBite = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_MIDDLE_LINE_DISPLACEMENT Then
                MiddleLineDisplacement = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            ' Reads ELEM_FORCEFULLY_DISPLACEMENT back into ForcefullyDisplayment, the same pairing
            ' used on the write side.
            If JIRO.ResultType = ELEM_FORCEFULLY_DISPLACEMENT Then
                ForcefullyDisplayment = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_EXTREME_SPACE_PROBLEMS_UPPERJAW Then
                ExtremeSpaceProblemsUpperjaw = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_EXTREME_SPACE_PROBLEMS_LOWERJAW Then
                ExtremeSpaceProblemsLowerjaw = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_EXTREME_SPACE_SURPLUS_UPPERJAW Then
                ExtremeSpaceSurplusUpperjaw = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_EXTREME_SPACE_SURPLUS_LOWERJAW Then
                ExtremeSpaceSurplusLowerjaw = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_ORALE_HABBITS Then
                OralHabbits = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_DIASTEMA_MEDIALE Then
                DiastemaMediale = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_HYPODONTIA Then
                Hypodontia = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If
            If JIRO.ResultType = ELEM_OLIGODONTIA Then
                Oligodontia = New ArcheTypes.BinarySimple(JIRO).BinaryValue
            End If

            ' The strings follow the same rule as the flags: the last matching sub result in
            ' sorted order sets the value, and an absent code leaves the field as it was (Nothing
            ' on a new instance).
            If JIRO.ResultType = ELEM_OR_NECESSARY Then
                OrNecessary = New ArcheTypes.StrSimple(JIRO).StringValue
            End If

            If JIRO.ResultType = ELEM_VARIABLE Then
                Variable = New ArcheTypes.StrSimple(JIRO).StringValue
            End If
            If JIRO.ResultType = ELEM_DISP_CODE Then
                DispCode = New ArcheTypes.StrSimple(JIRO).StringValue
            End If
            ' Statistics is the last code checked. Adding a new element means adding a constant, a
            ' field, a write step in getJournalInterventionResults and a matching If block here.
            If JIRO.ResultType = ELEM_STATISTICS Then
                Statistics = New ArcheTypes.StrSimple(JIRO).StringValue
            End If
        Next
    End Sub
End Class
