#Region "Imports"
Imports PrireRel.CybeTor.Data
Imports PrireRel.General
#End Region

Partial Public Class ControlCommandACL
    Inherits ControlAdmin

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    ''' <remarks>
	''' </remarks>
    '''-----------------------------------------------------------------------------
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
		CType(Me.DT,System.ComponentModel.ISupportInitialize).BeginInit
		Me.SuspendLayout
		'
		'ControlCommandACL
		'
		Me.Name = "ControlCommandACL"
		CType(Me.DT,System.ComponentModel.ISupportInitialize).EndInit
		Me.ResumeLayout(false)

	End Sub


End Class
