''' <summary>
''' Ties the generic one-item journal business manager to the SCOR schema. The overridden getters
''' supply fixed diagnose and intervention codes, and new data objects are created as
''' JournalSchemaSCORDataObject. The patient id and managers are passed unchanged to the base.
''' </summary>
Public Class SCORBusinessManager
    Inherits GenericOneItemBusinessManager

    Dim DIAG_CLASS_ID As String = "DZ009F"
    Dim INTERVENTION_CLASS_ID As String = "AUX36"
    Sub New(patientId As Integer, JRM As PrireRel.Journal.JournalInterventionResultManager, JEM As PrireRel.Journal.JournalEntryManager)
        MyBase.New(patientId, JRM, JEM)

    End Sub

    Protected Overrides Function getDiagnoseCode() As String
        Return (DIAG_CLASS_ID)
    End Function

    Protected Overrides Function getInterventionCode() As String
        Return (INTERVENTION_CLASS_ID)
    End Function

    Public Overrides Function newDataObject() As PrireRel.Journal.JournalSchemaDataObject
        Return New JournalSchemaSCORDataObject()
    End Function

End Class
