Public Class ContractIdFilter : Inherits PrireRel.Data.Filters.DataFilter

    ' /* concrete definition of request parameters for this filter */

    Public _ContractId As Integer

    ''' <summary>
    ''' With this constructor, _ContractId stays 0.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Criteria must be a ContractCriteria or the cast throws. The id is sent as the "contractId"
    ''' item.
    ''' </summary>
    Public Overrides Sub SetCriteriaValues(ByRef Criteria As PrireRel.Data.DataObject)

        ' /* append criteria values unique to this filter implementation */
        CType(Criteria, ContractCriteria).SetItem("contractId", Me._ContractId)

    End Sub

    Public Sub New(ByVal ContractId As Integer)
        Me._ContractId = ContractId
    End Sub

    ' /* implementation of filter validation function */

    Public Overrides Function IsIncluded(ByVal DataObj As PrireRel.Data.DataObject) As Boolean

        ' Filters in memory. A DataObj that is not a ContractObject throws InvalidCastException.
        Return CType(DataObj, Modules.Contract.Data.ContractObject).ContractId = Me._ContractId

    End Function

End Class
