''' <summary>
''' Settings page that shows, stores and installs the office-suite merge settings. LoadItems fills
''' the two text boxes from the shared Statics.LORVAFENConfiguration object, and SaveItems writes
''' the boxes back to it, so edits reach the configuration only when SaveItems is called. The copy
''' button asks for a destination, checks that the source template exists, asks before overwriting,
''' and then copies the file with the button disabled.
''' </summary>
Public Class ControlSettingsOffice
    Implements ISettingsControl

    Public Sub New()
        InitializeComponent()
    End Sub

    Public ReadOnly Property Subject() As String Implements ISettingsControl.Subject
        Get
            Return "Kontorpakke"
        End Get
    End Property

    Public Sub LoadItems() Implements ISettingsControl.LoadItems
        Me.TextBoxMailMergeSeperator.Text = Statics.LORVAFENConfiguration.MailMergeSeperator
        Me.TextBoxMergeFileName.Text = Statics.LORVAFENConfiguration.GetMergeFileName
    End Sub

    ''' <summary>
    ''' Both values are stored exactly as typed; nothing here checks them.
    ''' </summary>
    Public Sub SaveItems() Implements ISettingsControl.SaveItems
        Statics.LORVAFENConfiguration.SetMergeFileName(Me.TextBoxMergeFileName.Text)
        Statics.LORVAFENConfiguration.MailMergeSeperator = Me.TextBoxMailMergeSeperator.Text
    End Sub

    Private Sub ButtonCopyOfficeTemplateTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCopyOfficeTemplateTo.Click
        ' The same LORVAFEN.dot is the source for both Microsoft Office and SmartSuite; only the
        ' dialog's suggested name and filter differ.
        Dim From As String = Statics.LORVAFENConfiguration.ConfigFolder & "\LORVAFEN.dot"
        Dim Too As String
        ' The open-file dialog is used to pick a destination rather than a file to read.
        Dim MyDialog As New OpenFileDialog()

        MyDialog.InitialDirectory = "c:\"
        If Me.RadioButtonMSOffice.Checked Then
            MyDialog.Filter = "Microsoft Word skabelon filer (*.dot)|*.dot|All files (*.*)|*.*"
            MyDialog.FileName = "LORVAFEN.dot"
        Else
            MyDialog.FileName = "LORVAFEN.???"
            MyDialog.Filter = "SmartSuite Macro filer (*.smm)|*.smm|All files (*.*)|*.*"
        End If

        MyDialog.FilterIndex = 1
        MyDialog.RestoreDirectory = True
        ' Turning off CheckFileExists lets the user type a name that does not exist yet, while
        ' CheckPathExists still requires an existing folder.
        MyDialog.CheckFileExists = False
        MyDialog.CheckPathExists = True

        If MyDialog.ShowDialog() = DialogResult.OK Then
            Too = MyDialog.FileName

            ' The source is checked only after a destination is chosen, and a missing source ends
            ' the handler before anything is written.
            If Not System.IO.File.Exists(From) Then
                MsgBox("Kan ikke finde makro skabelon: " & From & ". Kopiering afsluttet.", MsgBoxStyle.Critical, "Makro skabelon ikke fundet")
                Exit Sub
            End If

            If System.IO.File.Exists(Too) Then
                If MsgBox("Filen findes allerede. Skal den overskrives?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Overskrive makro skabelon") = Microsoft.VisualBasic.MsgBoxResult.Yes Then
                    ' The copy below overwrites the old file, so it is kept until the new one is
                    ' written.
                Else
                    Exit Sub
                End If
            End If

            ' The caption is saved so the Finally block can put it back.
            Dim O As String = Me.ButtonCopyOfficeTemplateTo.Text
            Me.ButtonCopyOfficeTemplateTo.Text = "Kopierer..."
            Me.ButtonCopyOfficeTemplateTo.Enabled = False
            Try
                ' Overwrite is True because an existing target was either confirmed above or is
                ' absent.
                System.IO.File.Copy(From, Too, True)
            Catch ex As UnauthorizedAccessException
                MsgBox("Kunne ikke kopiere makro skabelon til: " & Too & ". " & ex.Message, MsgBoxStyle.Critical, "Kopiering af makro skabelon")
                Exit Sub
            Catch ex As System.IO.IOException
                MsgBox("Kunne ikke kopiere makro skabelon til: " & Too & ". " & ex.Message, MsgBoxStyle.Critical, "Kopiering af makro skabelon")
                Exit Sub
            Finally
                Me.ButtonCopyOfficeTemplateTo.Enabled = True
                Me.ButtonCopyOfficeTemplateTo.Text = O
            End Try
            ' This is reached only when the copy raised no exception.
            MsgBox("Makro skabelon kopieret til: " & Too & ". ", MsgBoxStyle.Information, "Kopiering af makro skabelon")
        End If
    End Sub
End Class
