' Binds contract invoices to the generic DataManager. It names the XML commands used to create,
' find, update and remove invoices. It also supplies blank ContractInvoiceObject and
' ContractInvoiceCriteria instances for the base class to work with.
Imports PrireRel.Data
Imports PrireRel.Data.XMLCommands


Namespace Modules.Economy.Data

	Public Class ContractInvoiceManager
		Inherits DataManager

		Public Const XML_COMMAND_UPDATE As String = "SaveContractInvoice"
		Public Const XML_COMMAND_CREATE As String = "CreateContractInvoice"
		Public Const XML_COMMAND_REMOVE As String = "RemoveContractInvoice"
		Public Const XML_COMMAND_FIND As String = "FindContractInvoices"

		Protected Overrides Function GetCreateCommand() As CreateCommand
			Return New CreateCommand(XML_COMMAND_CREATE)
		End Function

		Protected Overrides Function GetFindCommand() As FindCommand
			Return New FindCommand(XML_COMMAND_FIND)
		End Function

		Protected Overrides Function GetRemoveCommand() As RemoveCommand
			Return New RemoveCommand(XML_COMMAND_REMOVE)
		End Function

		Protected Overrides Function GetUpdateCommand() As UpdateCommand
			Return New UpdateCommand(XML_COMMAND_UPDATE)
		End Function

		Protected Overrides Function GetNewDataObject() As DataObject
			Return New ContractInvoiceObject()
		End Function

		Protected Overrides Function GetNewCriteriaDataObject() As DataObject
			Return New ContractInvoiceCriteria()
		End Function

		''' <summary>
		''' Scales the configured DataTimeout by 1000, so a setting of 30 returns 30000.
		''' </summary>
		Public Overrides Function GetTimeOutValue() As Integer
			Return Statics.LORVAFENConfiguration.DataTimeout * 1000
		End Function
	End Class

End Namespace
