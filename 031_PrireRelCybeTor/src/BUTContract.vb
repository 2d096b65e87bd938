''' <summary>
''' Payment split of the free-choice child dental care ("Fritvalgsordning", patients up to 15 on
''' the treatment date): the patient's family pays 35 % and the municipality 65 % of a line total.
''' </summary>
Public Class BUTContractMinor
    Implements IBUTContract

    Public Const USER_SHARE As Double = 0.35

    Public Function GetUserPartOfPayment(ByRef Patient As PrireRel.CybeTor.Patient.DL.PatientObject, ByVal TotalPrice As Double, ByVal Special As Integer, ByRef Invoice As PrireRel.CybeTor.Modules.Economy.Data.ContractInvoiceObject) As Double Implements IBUTContract.GetUserPartOfPayment
        Return Math.Round(TotalPrice * USER_SHARE, 2)
    End Function

    Public Function GetPublicPartOfPayment(ByRef Patient As PrireRel.CybeTor.Patient.DL.PatientObject, ByVal TotalPrice As Double, ByVal Special As Integer, ByRef Invoice As PrireRel.CybeTor.Modules.Economy.Data.ContractInvoiceObject) As Double Implements IBUTContract.GetPublicPartOfPayment
        Return TotalPrice - GetUserPartOfPayment(Patient, TotalPrice, Special, Invoice)
    End Function
End Class

''' <summary>
''' Payment split of the youth offer ("Ungdomstilbud", patients of 16 and 17 on the treatment
''' date): the municipality pays the whole line total.
''' </summary>
Public Class BUTContractTeen
    Implements IBUTContract

    Public Function GetUserPartOfPayment(ByRef Patient As PrireRel.CybeTor.Patient.DL.PatientObject, ByVal TotalPrice As Double, ByVal Special As Integer, ByRef Invoice As PrireRel.CybeTor.Modules.Economy.Data.ContractInvoiceObject) As Double Implements IBUTContract.GetUserPartOfPayment
        Return 0
    End Function

    Public Function GetPublicPartOfPayment(ByRef Patient As PrireRel.CybeTor.Patient.DL.PatientObject, ByVal TotalPrice As Double, ByVal Special As Integer, ByRef Invoice As PrireRel.CybeTor.Modules.Economy.Data.ContractInvoiceObject) As Double Implements IBUTContract.GetPublicPartOfPayment
        Return TotalPrice
    End Function
End Class
