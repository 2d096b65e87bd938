''' <summary>
''' Contract for splitting a total price into a user part and a public part; both methods take the
''' same patient, price, Special value and invoice by reference.
''' </summary>
Public Interface IBUTContract

  Function GetUserPartOfPayment(ByRef Patient As PrireRel.CybeTor.Patient.DL.PatientObject, ByVal TotalPrice As Double, ByVal Special As Integer, ByRef Invoice As PrireRel.CybeTor.Modules.Economy.Data.ContractInvoiceObject) As Double
  Function GetPublicPartOfPayment(ByRef Patient As PrireRel.CybeTor.Patient.DL.PatientObject, ByVal TotalPrice As Double, ByVal Special As Integer, ByRef Invoice As PrireRel.CybeTor.Modules.Economy.Data.ContractInvoiceObject) As Double
End Interface
