''' <summary>
''' Binds institution data to its server XML commands, so the base DataManager can create, find,
''' update and remove institutions. Each Get*Command override returns a fresh command built from one
''' of the constants below.
''' </summary>
Public Class InstitutionManager
    Inherits PrireRel.Data.DataManager

#Region " Constants "

    ''' <summary>
    ''' These strings are sent as the command names for save, create, remove and find.
    ''' </summary>
    Public Const XML_COMMAND_UPDATE As String = "SaveLORVAFENInstitution"
    Public Const XML_COMMAND_CREATE As String = "CreateLORVAFENInstitution"
    Public Const XML_COMMAND_REMOVE As String = "RemoveLORVAFENInstitution"
    Public Const XML_COMMAND_FIND As String = "FindLORVAFENInstitutions"

#End Region

#Region " Methods "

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

    ''' <summary>
    ''' Objects loaded or created through this manager are PrireRel.General.InstitutionObject.
    ''' </summary>
    Protected Overrides Function GetNewDataObject() As PrireRel.Data.DataObject
        Return New PrireRel.General.InstitutionObject
    End Function

    ''' <summary>
    ''' This criteria object is PrireRel.General.InstitutionCriteriaNew, not the InstitutionCriteria
    ''' class in this namespace.
    ''' </summary>
    Protected Overrides Function GetNewCriteriaDataObject() As PrireRel.Data.DataObject
        Return New PrireRel.General.InstitutionCriteriaNew
    End Function

    ''' <summary>
    ''' Multiplies the configured BasicDataTimeout by 1000, so a setting of 30 gives 30000.
    ''' </summary>
    Public Overrides Function GetTimeOutValue() As Integer
        Return Statics.LORVAFENConfiguration.BasicDataTimeout * 1000
    End Function

#End Region

End Class
