Imports PrireRel.CybeTor.Data

Partial Public Class ControlKeywords
    Inherits ControlAdmin

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    '''-----------------------------------------------------------------------------
	Private components As System.ComponentModel.IContainer


#Region "Button check data"

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' The button used for checking the data.
    ''' </summary>
    '''-----------------------------------------------------------------------------
    Protected WithEvents ButtonCheckData As PrireRel.Controls.Button

#End Region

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
		CType(Me.DS,System.ComponentModel.ISupportInitialize).BeginInit
		Me.SuspendLayout
		'
		'ControlKeywords
		'
		Me.Name = "ControlKeywords"
		Me.Size = New System.Drawing.Size(704, 448)
		CType(Me.DT,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.DS,System.ComponentModel.ISupportInitialize).EndInit
		Me.ResumeLayout(false)

	End Sub

End Class
