' Restricts contract invoices to one patient, both as a 'patientId' criterion for the data query
' and as an in-memory check in IsIncluded.
Imports PrireRel.Data
Imports PrireRel.Data.Filters
Namespace Modules.Economy.Data
    Public Class ContractInvoicePatientFilter
        Inherits DataFilter

        Public _PatientId As Integer
        ''' <summary>
        ''' Leaves _PatientId at 0, so only invoices whose PatientId is 0 pass until the field is
        ''' set.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal PatientId As Integer)
            _PatientId = PatientId
        End Sub

        Public Overrides Sub SetCriteriaValues(ByRef Criteria As DataObject)
            CType(Criteria, ContractInvoiceCriteria).SetItem("patientId", _PatientId)
        End Sub

        Public Overrides Function IsIncluded(ByVal DataObj As DataObject) As Boolean
            Dim Include As Boolean

            If CType(DataObj, ContractInvoiceObject).PatientId = _PatientId Then
                Include = True
            Else
                Include = False
            End If

            Return Include
        End Function

    End Class
End Namespace
