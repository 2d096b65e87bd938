' Adapts the generic DataManager to contracts by supplying the four XML command names, factories
' for blank contract objects and search criteria, and the request timeout. Each override builds a
' fresh object on every call, so no state is shared between calls.
Imports PrireRel.Data

Public Class ContractManager : Inherits PrireRel.Data.DataManager

    Public Const XML_COMMAND_UPDATE As String = "SaveContract"
    Public Const XML_COMMAND_CREATE As String = "CreateContract"
    Public Const XML_COMMAND_REMOVE As String = "RemoveContract"
    Public Const XML_COMMAND_FIND As String = "FindContracts"

    Protected Overrides Function GetCreateCommand() As PrireRel.Data.XMLCommands.CreateCommand
        Return New PrireRel.Data.XMLCommands.CreateCommand(XML_COMMAND_CREATE)
    End Function

    Protected Overrides Function GetFindCommand() As PrireRel.Data.XMLCommands.FindCommand
        Return New PrireRel.Data.XMLCommands.FindCommand(XML_COMMAND_FIND)
    End Function

    Protected Overrides Function GetRemoveCommand() As PrireRel.Data.XMLCommands.RemoveCommand
        Return New PrireRel.Data.XMLCommands.RemoveCommand(XML_COMMAND_REMOVE)
    End Function

    Protected Overrides Function GetUpdateCommand() As PrireRel.Data.XMLCommands.UpdateCommand
        Return New PrireRel.Data.XMLCommands.UpdateCommand(XML_COMMAND_UPDATE)
    End Function

    Protected Overrides Function GetNewDataObject() As DataObject
        Return New Modules.Contract.Data.ContractObject
    End Function

    ''' <summary>
    ''' Searches use ContractCriteria, which inherits the contract object but reports the entity tag
    ''' contractCriteria instead of the contract's own tag.
    ''' </summary>
    Protected Overrides Function GetNewCriteriaDataObject() As DataObject
        Return New ContractCriteria
    End Function

    ''' <summary>
    ''' Scales the configured value by 1000, so a setting of 30 returns 30000.
    ''' </summary>
    Public Overrides Function GetTimeOutValue() As Integer
        Return Statics.LORVAFENConfiguration.BasicDataTimeout * 1000
    End Function

End Class
