''' <summary>
''' Empty code part. The layout and the OK/Cancel results come from the designer file.
''' </summary>
Public Class FormContractInoviceList
    Inherits Controls.FormSuper

End Class
