''' <summary>
''' Empty user control deriving directly from UserControl, with no members.
''' </summary>
Public Class ControlAdminButtons
    Inherits System.Windows.Forms.UserControl


End Class
