#Region "Imports"
Imports PrireRel.CybeTor.Data
Imports PrireRel.CybeTor.Modules.Healthcare.Data
#End Region

Partial Public Class ControlAdminHealthcare
    Inherits ControlAdminDataManager


    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
	Private components As System.ComponentModel.IContainer

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing"></param>
    ''' <remarks>
    ''' </remarks>
    '''-----------------------------------------------------------------------------
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (Me.components Is Nothing) Then
				Me.components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    '''-----------------------------------------------------------------------------
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.SuspendLayout()
		'
		'ControlMunicipal
		'
		Me.Name = "ControlMunicipal"
		Me.ResumeLayout(False)

	End Sub


End Class
