' Turns one stored intervention result into typed public fields that describe a single visitation.
' setFromResult takes the sub-results of the first result it is given and sorts them with
' InterventionResultSorter. It then compares each sub-result's ResultType with the code constants
' and reads the value through the matching reader: DateSimple for the date, KlassSimple for the
' status, BinarySimple for the four bite flags and StrSimple for all the rest. GetResultType
' reports the parent code those element codes extend. A field whose code never appears keeps its
' default value.
Imports PrireRel.Journal
Imports PrireRel.Journal.ArcheTypes
Public Class JournalSchemaOrtoVisitationDataObject
    Inherits PrireRel.Journal.JournalSchemaDataObject
    ''' <summary>
    ''' Each element code below is this parent code plus a suffix. setFromResult matches sub-results
    ''' against these exact strings, so editing one stops stored data with the old code from being
    ''' read.
    ''' </summary>
    Const RESULT_TYPE As String = "TMTDF"
    Const ELEM_DATE As String = "TMTDFA001"
    Const ELEM_ORTO_STATUS As String = "TMTDFA002"
    Const ELEM_RISK As String = "TMTDFA003"
    Const ELEM_REASON As String = "TMTDFA004"
    Const ELEM_DENTITION_DISTAL As String = "TMTDFA005"
    Const ELEM_DENTITION_MESSIAL As String = "TMTDFA006"
    Const ELEM_DENTITION_ABNORMALITIES As String = "TMTDFA007"
    Const ELEM_AGENESI As String = "TMTDFA008"
    Const ELEM_VISITATED As String = "TMTDFA009"
    Const ELEM_ECTOPI As String = "TMTDFA010"
    Const ELEM_INVERTED As String = "TMTDFA011"
    Const ELEM_SAG_6_RIGHT As String = "TMTDFA012"
    Const ELEM_SAG_3_RIGHT As String = "TMTDFA013"
    Const ELEM_SAG_6_LEFT As String = "TMTDFA014"
    Const ELEM_SAG_3_LEFT As String = "TMTDFA015"
    Const ELEM_HORIZONTAL_OVERBITE As String = "TMTDFA016"
    Const ELEM_VERTICAL_OVERBITE As String = "TMTDFA017"
    Const ELEM_CROSSBITE_RIGHT As String = "TMTDFA018"
    Const ELEM_CROSSBITE_LEFT As String = "TMTDFA019"
    Const ELEM_SCISSORBITE_LEFT As String = "TMTDFA020"
    Const ELEM_SCISSORBITE_RIGHT As String = "TMTDFA021"
    ''' <summary>
    ''' Suffixes 022 to 027 are declared in the spacing block below. No constant uses suffix 029, so
    ''' a sub-result with that code matches no branch and changes nothing.
    ''' </summary>
    Const ELEM_MUSCULAR_ISSUES As String = "TMTDFA028"
    Const ELEM_ROOF_OF_MOUTH_BITING As String = "TMTDFA030"
    Const ELEM_MOUTH_HYGIENE As String = "TMTDFA031"
    Const ELEM_JOINT_ISSUES As String = "TMTDFA032"
    Const ELEM_LIP_CLOSURE As String = "TMTDFA033"
    Const ELEM_MOTIVATION As String = "TMTDFA034"
    Const ELEM_LEADING As String = "TMTDFA035"
    Const ELEM_TOUNGUE_PRESSURE As String = "TMTDFA036"
    Const ELEM_OTHER As String = "TMTDFA037"
    Const ELEM_REMARKS As String = "TMTDFA038"

    ''' <summary>
    ''' These six codes fill Spacing by position, in suffix order: 022 goes to index 0 and 027 to
    ''' index 5. The upper jaw takes indexes 0 to 2 and the lower jaw takes 3 to 5.
    ''' </summary>
    Const ELEM_SPACING_RIGHT_UPPERJAW As String = "TMTDFA022"
    Const ELEM_SPACING_INCISIVES_UPPERJAW As String = "TMTDFA023"
    Const ELEM_SPACING_LEFT_UPPERJAW As String = "TMTDFA024"
    Const ELEM_SPACING_RIGHT_LOWERJAW As String = "TMTDFA025"
    Const ELEM_SPACING_INCISIVES_LOWERJAW As String = "TMTDFA026"
    Const ELEM_SPACING_LEFT_LOWERJAW As String = "TMTDFA027"

    ''' <summary>
    ''' If no ELEM_DATE sub-result is present, this stays at the DateTime default rather than
    ''' Nothing.
    ''' </summary>
    Public DateOfVisitation As DateTime
    ''' <summary>
    ''' Read through KlassSimple, so it holds a class id, unlike the other string fields, which are
    ''' read through StrSimple.
    ''' </summary>
    Public OrtoStatus As String
    Public Risk As String
    Public Reason As String
    Public DentitionDistal As String
    Public DentitionMessial As String
    Public DentitionAbnormalities As String
    Public Agenesi As String
    Public Visitated As String
    Public Ecopi As String
    Public Inverted As String
    Public Sagital6Right As String
    Public Sagital3Right As String
    Public Sagital6Left As String
    Public Sagital3Left As String
    Public HorizontalOverbite As String
    Public VerticalOverbite As String
    ''' <summary>
    ''' The four bite flags start at False, so an absent sub-result reads as False. String fields
    ''' with no sub-result stay Nothing.
    ''' </summary>
    Public CrossbiteRight As Boolean = False
    Public CrossbiteLeft As Boolean = False
    Public ScissorbiteRight As Boolean = False
    Public ScissorbiteLeft As Boolean = False
    Public MuscularIssues As String
    Public RoofOfMouthBiting As String
    Public MouthHygiene As String
    Public JointIssues As String
    Public LipClosure As String
    Public Motivation As String
    Public Leading As String
    Public TounguePressure As String
    Public Other As String
    Public Remarks As String

    ''' <summary>
    ''' In VB the bound 5 gives six elements, indexes 0 to 5, one for each spacing code. The array
    ''' exists as soon as the object is created, and any entry whose code is absent stays Nothing.
    ''' </summary>
    Public Spacing(5) As String

    Public Overrides Function getJournalInterventionResults() As PrireRel.Journal.JournalInterventionResultObject()
        Dim resultList As JournalInterventionResultObject()

        Return resultList
    End Function
    Protected Overrides Function GetResultType() As String
        Return RESULT_TYPE
    End Function

    ''' <summary>
    ''' Only JIROS(0) is read, and any further elements are ignored. An empty array fails at once
    ''' with an index error.
    ''' </summary>
    Public Overrides Sub setFromResult(JIROS() As JournalInterventionResultObject)
        Dim subRes() As JournalInterventionResultObject = JIROS(0).SubResults.ToArray()
        ' Sorting fixes the order in which the sub-results are applied. Each match overwrites its
        ' field, so when two sub-results share a code, the one that sorts last decides the value.
        Array.Sort(Of JournalInterventionResultObject)(subRes, New InterventionResultSorter())
        ' Every sub-result is tested against every code with separate Ifs, not ElseIf. Because the
        ' codes are all distinct, at most one branch fires for a given sub-result.
        For Each subr In subRes
            If subr.ResultType = ELEM_DATE Then
                ' The reader class chosen must match how the value was stored. Reading a date
                ' element through StrSimple, for example, would not give back a DateTime.
                DateOfVisitation = New DateSimple(subr).DateValue
            End If
            If subr.ResultType = ELEM_ORTO_STATUS Then
                OrtoStatus = New KlassSimple(subr).KlassIdValue
            End If
            If subr.ResultType = ELEM_RISK Then
                Risk = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_REASON Then
                Reason = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_DENTITION_DISTAL Then
                DentitionDistal = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_DENTITION_MESSIAL Then
                DentitionMessial = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_DENTITION_ABNORMALITIES Then
                DentitionAbnormalities = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_AGENESI Then
                Agenesi = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_VISITATED Then
                Visitated = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_ECTOPI Then
                Ecopi = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_INVERTED Then
                Inverted = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_SAG_6_RIGHT Then
                Sagital6Right = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_SAG_3_RIGHT Then
                Sagital3Right = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_SAG_6_LEFT Then
                Sagital6Left = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_SAG_3_LEFT Then
                Sagital3Left = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_HORIZONTAL_OVERBITE Then
                HorizontalOverbite = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_VERTICAL_OVERBITE Then
                VerticalOverbite = New StrSimple(subr).StringValue
            End If
            ' Left is tested before right here, but the order does not matter because each branch
            ' checks its own code. A sub-result coded TMTDFA019 sets only CrossbiteLeft.
            If subr.ResultType = ELEM_CROSSBITE_LEFT Then
                CrossbiteLeft = New BinarySimple(subr).BinaryValue
            End If
            If subr.ResultType = ELEM_CROSSBITE_RIGHT Then
                CrossbiteRight = New BinarySimple(subr).BinaryValue
            End If
            If subr.ResultType = ELEM_SCISSORBITE_LEFT Then
                ScissorbiteLeft = New BinarySimple(subr).BinaryValue
            End If
            If subr.ResultType = ELEM_SCISSORBITE_RIGHT Then
                ScissorbiteRight = New BinarySimple(subr).BinaryValue
            End If
            If subr.ResultType = ELEM_MUSCULAR_ISSUES Then
                MuscularIssues = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_ROOF_OF_MOUTH_BITING Then
                RoofOfMouthBiting = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_MOUTH_HYGIENE Then
                MouthHygiene = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_JOINT_ISSUES Then
                JointIssues = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_LIP_CLOSURE Then
                LipClosure = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_MOTIVATION Then
                Motivation = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_LEADING Then
                Leading = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_TOUNGUE_PRESSURE Then
                TounguePressure = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_OTHER Then
                Other = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_REMARKS Then
                Remarks = New StrSimple(subr).StringValue
            End If
            ' Example: a sub-result coded TMTDFA024 fails every earlier test and lands here in the
            ' third branch, so its text goes to Spacing(2).
            If subr.ResultType = ELEM_SPACING_RIGHT_UPPERJAW Then
                Spacing(0) = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_SPACING_INCISIVES_UPPERJAW Then
                Spacing(1) = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_SPACING_LEFT_UPPERJAW Then
                Spacing(2) = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_SPACING_RIGHT_LOWERJAW Then
                Spacing(3) = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_SPACING_INCISIVES_LOWERJAW Then
                Spacing(4) = New StrSimple(subr).StringValue
            End If
            If subr.ResultType = ELEM_SPACING_LEFT_LOWERJAW Then
                Spacing(5) = New StrSimple(subr).StringValue
            End If
        Next
    End Sub

End Class
