''' <summary>
''' A data object that contains selection criteria for contract searching.
''' </summary>
Public Class ContractCriteria : Inherits Modules.Contract.Data.ContractObject

    ''' <summary>Tag to which criterias are related. This tag is not used in search criteria XML</summary>
    Public Const XMLTAG_ENTITY_CRITERIA As String = "contractCriteria"

    ''' <summary>Criteriaitem S_WHEN </summary>
    Public Const ITEM_WHEN_DATE As String = "whenDate"

    ''' <summary>
    ''' Used By Data.Util and DataManger object.
    ''' </summary>
    Public Overrides Function EntityTag() As String
        ' The criteria object uses its own tag, separate from the contract entity tag.
        Return XMLTAG_ENTITY_CRITERIA
    End Function

    ''' <summary>
    ''' Creates a Contract search criteria object
    ''' </summary>
    Public Sub New()
    End Sub

End Class
