Imports PrireRel.Data

Namespace Modules.Admin.Controls
''' <summary>
''' Base for admin controls that edit one DataObject; subclasses must override SetDataObject and
''' GetDataObject, since the base versions throw.
''' </summary>
Public Class ControlAdminEditableDataObject
    Inherits UserControl

    ''' <summary>
    ''' Indicates that changes have been made.
    ''' </summary>
    Public Event ChangesHasBeenMade()

    ''' <summary>
    ''' Please call Me.HasChanged = True
    ''' whenever changes have been made to the content of the edit controls on this user control.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Property HasChanges() As Boolean
        Get
            Return _HasChanges
        End Get
        Set(ByVal Value As Boolean)
            _HasChanges = Value
            ' Raised on every set to True, even if already True; setting False raises nothing.
            If Value Then RaiseEvent ChangesHasBeenMade()
        End Set
    End Property
    ''' <summary>
    ''' Writing this field directly skips the ChangesHasBeenMade event.
    ''' </summary>
    Protected _HasChanges As Boolean = False

    ''' <summary>
    ''' A DataObject  that simply contains a datarow of some Data Module
    ''' </summary>
    ''' <param name="DataObject">The DataObject. You should return a clone as we are not allowing for a sudden changed data object.</param>
    ''' <remarks></remarks>
    Public Overridable Sub SetDataObject(ByRef DataObject As DataObject)
        Throw New NotImplementedException()
    End Sub

    ''' <summary>
    ''' Get the data object with some newly entered data into the extended control here.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overridable Function GetDataObject() As DataObject
        Throw New NotImplementedException()
    End Function

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
End Namespace
