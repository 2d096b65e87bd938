' Supplies the healthcare-specific parts the base DataManager works with: the XML command names
' for create, find, update and remove, fresh HealthcareObject and HealthcareCriteria instances,
' and a timeout. Each Get method builds a new command or object on every call.
Imports PrireRel.CybeTor.Modules.Healthcare.Data

''' <summary>
''' DataManager for healthcare
''' </summary>
Public Class HealthcareManager
    Inherits PrireRel.Data.DataManager

    ''' <summary>
    ''' These names identify the operations in the XML commands, so they must match what the
    ''' receiving side expects.
    ''' </summary>
    Public Const XML_COMMAND_UPDATE As String = "SaveHealthcare"
    Public Const XML_COMMAND_CREATE As String = "CreateHealthcare"
    Public Const XML_COMMAND_REMOVE As String = "RemoveHealthcare"
    Public Const XML_COMMAND_FIND As String = "FindHealthcares"

    Protected Overloads Overrides Function GetCreateCommand() As PrireRel.Data.XMLCommands.CreateCommand
        Return New PrireRel.Data.XMLCommands.CreateCommand(XML_COMMAND_CREATE)
    End Function

    Protected Overloads Overrides Function GetFindCommand() As PrireRel.Data.XMLCommands.FindCommand
        Return New PrireRel.Data.XMLCommands.FindCommand(XML_COMMAND_FIND)
    End Function

    Protected Overloads Overrides Function GetRemoveCommand() As PrireRel.Data.XMLCommands.RemoveCommand
        Return New PrireRel.Data.XMLCommands.RemoveCommand(XML_COMMAND_REMOVE)
    End Function

    Protected Overloads Overrides Function GetUpdateCommand() As PrireRel.Data.XMLCommands.UpdateCommand
        Return New PrireRel.Data.XMLCommands.UpdateCommand(XML_COMMAND_UPDATE)
    End Function

    Protected Overrides Function GetNewDataObject() As PrireRel.Data.DataObject
        Return New HealthcareObject
    End Function

    ''' <summary>
    ''' Filters such as HealthcareDateFilter cast the criteria they receive to HealthcareCriteria,
    ''' so this type must stay in step with them.
    ''' </summary>
    Protected Overrides Function GetNewCriteriaDataObject() As PrireRel.Data.DataObject
        Return New HealthcareCriteria
    End Function

    Public Overrides Function GetTimeOutValue() As Integer
        ' The configured basic data timeout is scaled by 1000, so a setting of 30 gives 30000.
        Return Statics.LORVAFENConfiguration.BasicDataTimeout * 1000
    End Function
End Class
