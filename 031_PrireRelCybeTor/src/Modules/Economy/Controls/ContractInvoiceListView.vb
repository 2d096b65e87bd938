' Specializes PrireRel.Controls.ListView and adds no behaviour of its own.
Imports PrireRel

Namespace Modules.Economy.Controls
Public Class ContractInvoiceListView
    Inherits PrireRel.Controls.ListView

    Public Sub New()

    End Sub

End Class
End Namespace
