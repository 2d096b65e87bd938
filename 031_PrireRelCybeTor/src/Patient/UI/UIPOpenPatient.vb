' Defines the UI processes that each start one patient or booking function. The framework calls
' startFunction with optional named arguments, and the class builds a control or form, assigns
' MainControl and later reports the outcome through OnFunctionCompletion. FindPatientsUIP and
' OpenPatientUIP host their control directly and turn its events into Successful or Canceled
' completion. FindPatientsUIP also hands the chosen patients back to a caller that requires a
' callback. FormBookingUIP, FormPatientJournalUIP and FormPatientUIP open a separate form, host a
' ctrlDummy and report Canceled when that form closes. Each argument-less startFunction forwards
' Nothing, so the processes that need an argument throw ArgumentException.
Namespace Patient.UI
    ''' <summary>
    ''' Runs the patient search. startFunction fixes the ctrlFindPatients mode when it creates the
    ''' control, and completion comes from the control's close, cancel and selection events.
    ''' </summary>
    Public Class FindPatientsUIP
        Inherits PrireRel.CybeTor.Framework.ToolContextUIPBase

        Sub New()
            MyBase.New()
            Me.FunctionID = "M41"
            Me.FunctionName = "Patientsøgning"
            ' The OK handler added below reads _ctrl only when it is clicked, so it reaches the
            ' control that startFunction creates later.
            MyBase.setWrappingContext(Framework.enumUIPContext.Tool)
            ' The dialog's cancel button ends the search as cancelled, as the control's RequestCancel does.
            AddHandler MenuItemCancel.Click, AddressOf _ctrl_RequestCancel
            ' Its OK button takes the chosen patients, as the control's Vælg valgte does.
            AddHandler MenuItemOK.Click, Sub() _ctrl.ButtonOpenPatients.PerformClick()
        End Sub

        Public Overrides Sub startFunction()
            ' Forwarding Nothing gives SelectSingleAndClose in callback mode and Normal otherwise,
            ' and nothing is prefilled.
            startFunction(Nothing)
        End Sub

        Public Overrides Sub startFunction(Args As Framework.FunctionArguments)
            ' We have 3 differnet supported modes, dependent on the caller
            ' callback required:
            '   SelectSingleAndClose.
            '   SelectMultipleAndClose
            ' ELSE
            '   closeOnSelect=true
            If Me.IsCallbackRequired Then

                ' A callback caller with no arguments, or with no selectMode key, gets single
                ' selection.
                If Args IsNot Nothing Then
                    If Args.Contains("selectMode") Then
                        Dim select_mode As String = CStr(Args("selectMode"))
                        ' Lowercasing makes the match case-insensitive, so
                        ' "SelectMultipleAndClose" and "SELECTMULTIPLEANDCLOSE" both become
                        ' "selectmultipleandclose".
                        select_mode = select_mode.ToLower()
                        If select_mode = "selectmultipleandclose" Then
                            _ctrl = New ctrlFindPatients(ctrlFindPatients.Modes.SelectMultipleAndClose)
                        ElseIf select_mode = "selectsingleandclose" Then
                            _ctrl = New ctrlFindPatients(ctrlFindPatients.Modes.SelectSingleAndClose)
                        Else
                            ' Any other value, for example "normal" or a misspelled mode, falls
                            ' back to Normal mode even though a callback is required.
                            _ctrl = New ctrlFindPatients(ctrlFindPatients.Modes.Normal)
                        End If
                    Else
                        _ctrl = New ctrlFindPatients(ctrlFindPatients.Modes.SelectSingleAndClose)
                    End If
                Else
                    _ctrl = New ctrlFindPatients(ctrlFindPatients.Modes.SelectSingleAndClose)
                End If

            Else
                ' Without a callback the control always runs in Normal mode and any selectMode
                ' argument is ignored.
                _ctrl = New ctrlFindPatients(ctrlFindPatients.Modes.Normal)
            End If
            ' Name and CPR are prefilled only when the key exists and its value is not Nothing;
            ' either may be given alone. The name is the patient's whole name, split into the first
            ' and last name fields.
            If Args IsNot Nothing Then
                If Args.Contains("patientName") Then
                    If Args("patientName") IsNot Nothing Then
                        Me._ctrl.SetSearchFields(CStr(Args("patientName")))
                    End If
                End If
                If Args.Contains("patientCpr") Then
                    If Args("patientCpr") IsNot Nothing Then
                        Me._ctrl.TextPatientCPR.Text = CStr(Args("patientCpr"))
                    End If
                End If
            End If
            Me.MainControl = _ctrl
        End Sub

        ''' <summary>
        ''' WithEvents ties the Handles clauses below to whichever control is assigned here, so each
        ''' startFunction call moves the handlers to the new instance.
        ''' </summary>
        Private WithEvents _ctrl As ctrlFindPatients

        ''' <summary>
        ''' In callback mode closing does not complete the function, and completion then comes only
        ''' from the selection or cancel handlers.
        ''' </summary>
        Private Sub _ctrl_RequestClose() Handles _ctrl.RequestClose
            If Not Me.IsCallbackRequired Then
                Dim eArgs As Framework.FunctionCompleteEventArgs = New Framework.FunctionCompleteEventArgs
                eArgs.CompletionStatus = Framework.enumFunctionCompletionStatus.Successful
                Me.OnFunctionCompletion(Me, eArgs)
            End If
        End Sub
        ''' <summary>
        ''' Cancelling completes with Canceled and no return values, whether or not a callback is
        ''' required, and the dialog's cancel menu item takes the same path.
        ''' </summary>
        Private Sub _ctrl_RequestCancel() Handles _ctrl.RequestCancel
            Dim eArgs As Framework.FunctionCompleteEventArgs = New Framework.FunctionCompleteEventArgs
            eArgs.CompletionStatus = Framework.enumFunctionCompletionStatus.Canceled
            Me.OnFunctionCompletion(Me, eArgs)
        End Sub

        ''' <summary>
        ''' When a callback is required and patients were chosen, the whole list goes back under
        ''' "patientObjects" and its first entry under "patientObject". For three selected patients,
        ''' "patientObject" holds the first of the three. An empty list, or a caller needing no
        ''' callback, still completes as Successful but without return values.
        ''' </summary>
        Private Sub _ctrl_PatientsSelected(AL As List(Of Patient.DL.PatientObject)) Handles _ctrl.PatientsSelectedEvent
            ' We only want to return to the original call if we have at least 1 selected patient
            '
            If Me.IsCallbackRequired AndAlso AL.Count > 0 Then
                Dim EArgs As Framework.FunctionCompleteEventArgs = New Framework.FunctionCompleteEventArgs
                EArgs.CompletionStatus = Framework.enumFunctionCompletionStatus.Successful
                EArgs.ReturnValues.Add("patientObjects", AL)
                EArgs.ReturnValues.Add("patientObject", AL(0))
                MyBase.OnFunctionCompletion(Me, EArgs)
            Else
                Dim eArgs As Framework.FunctionCompleteEventArgs = New Framework.FunctionCompleteEventArgs
                eArgs.CompletionStatus = Framework.enumFunctionCompletionStatus.Successful
                Me.OnFunctionCompletion(Me, eArgs)
            End If
        End Sub

    End Class


    ''' <summary>
    ''' Modul UI Process til visning af en patients aftaleliste
    ''' </summary>
    ''' <remarks></remarks>
    Public Class FormBookingListUIP
        Inherits PrireRel.CybeTor.Framework.BaseUIP

        Private WithEvents ctrlD As ctrlDummy
        Sub New()
            MyBase.new()
            Me.FunctionID = "M211"
            Me.FunctionName = "Aftale liste"
        End Sub

        Private ctrl As ControlBookingList
        Private P As Interfaces.IPatient

        Public Overrides Sub startFunction()
            startFunction(Nothing)
        End Sub

        ''' <summary>
        ''' Requires a "patientObject" argument that can be cast to IPatient, and its EntityId fixes
        ''' the list to that one patient.
        ''' </summary>
        Public Overrides Sub startFunction(args As Framework.FunctionArguments)
            If args IsNot Nothing AndAlso args.Contains("patientObject") Then
                P = CType(args("patientObject"), Interfaces.IPatient)

                ctrl = New ControlBookingList

                ctrl.DefaultPatientId = P.EntityId

                ' Single-patient view: the date pickers, the new and delete buttons and the
                ' navigator are hidden below, so the span and the bookings cannot be changed from
                ' here.
                ctrl.ViewMode = ControlBookingList.ViewModeOptions.SinglePatientDateSpan

                ctrl.PanelDateInfo.Visible = False
                ctrl.DateTimePickerFromDate.Visible = False
                ctrl.DateTimePickerToDate.Visible = False
                ctrl.ButtonBookingNew.Visible = False
                ctrl.ButtonBookingsDelete.Visible = False
                ctrl.GroupBoxNavigator.Visible = False

                ctrl.PanelDateInfo.Visible = False
                ctrl.Panel1.Visible = False

                ctrl.ConfigName = "OrtoBookingList"

                ctrl.DockPadding.Left = 1
                ctrl.DockPadding.Right = 2
                ctrl.DockPadding.Top = 2
                ctrl.DockPadding.Bottom = 1

                Me.MainControl = ctrl
            Else
                Throw New ArgumentException("PatientObject is missing.")
            End If
        End Sub

        Sub formclosed(Sender As Object, E As EventArgs)
            ' The form/control is closing - fire 'finished'
            Dim eArgs As Framework.FunctionCompleteEventArgs = New Framework.FunctionCompleteEventArgs
            eArgs.CompletionStatus = Framework.enumFunctionCompletionStatus.Canceled
            MyBase.OnFunctionCompletion(Me, eArgs)
        End Sub
    End Class

    ''' <summary>
    ''' Modul UI Process til åbning af aftalebogen
    ''' </summary>
    ''' <remarks></remarks>
    Public Class FormBookingUIP
        Inherits PrireRel.CybeTor.Framework.BaseUIP

        Private WithEvents ctrlD As ctrlDummy
        Sub New()
            MyBase.new()
            Me.FunctionID = "M210"
            Me.FunctionName = "Aftalebog"
        End Sub

        Private ctrl As FormBooking
        Private BO As General.BookingObject

        Public Overrides Sub startFunction()
            startFunction(Nothing)
        End Sub

        ''' <summary>
        ''' Requires a "bookingObject" argument. The object is kept in BO while FormBooking opens on
        ''' its calendar tab as a separate window.
        ''' </summary>
        Public Overrides Sub startFunction(args As Framework.FunctionArguments)
            If args IsNot Nothing AndAlso args.Contains("bookingObject") Then
                BO = CType(args("bookingObject"), General.BookingObject)

                ctrl = New FormBooking
                ctrl.TabControlBooking.SelectedTab = ctrl.TabPageCalendar
                ctrl.Show()
            Else
                Throw New ArgumentException("BookingObject is missing.")
            End If

            ' This line is reached only when the form was created, because the other branch
            ' throws. Closing the form completes the function as Canceled.
            AddHandler ctrl.Closed, AddressOf formclosed
            ' When its visibility changes, ctrlDummy moves its parent form to Left 65000 and hides
            ' it, so this process's own host form does not stay on screen beside FormBooking.
            ctrlD = New ctrlDummy
            Me.MainControl = ctrlD


        End Sub

        ''' <summary>
        ''' Closing reports Canceled with no return values, whatever the user did in the form.
        ''' </summary>
        Sub formclosed(Sender As Object, E As EventArgs)
            ' The form/control is closing - fire 'finished'
            Dim eArgs As Framework.FunctionCompleteEventArgs = New Framework.FunctionCompleteEventArgs
            eArgs.CompletionStatus = Framework.enumFunctionCompletionStatus.Canceled
            MyBase.OnFunctionCompletion(Me, eArgs)
        End Sub
    End Class

    ''' <summary>
    ''' Modul UI Process til åbning af et patientkort
    ''' </summary>
    ''' <remarks></remarks>
    Public Class FormPatientJournalUIP
        Inherits PrireRel.CybeTor.Framework.BaseUIP

        Private WithEvents ctrlD As ctrlDummy
        Sub New()
            MyBase.new()
            Me.FunctionID = "M10051"
            Me.FunctionName = "Stamkort"
        End Sub

        Private ctrl As FormPatient

        Public Overrides Sub startFunction()
            startFunction(Nothing)
        End Sub

        ''' <summary>
        ''' Needs a "patientObject" argument that can be cast to PatientObject. The journal tab is
        ''' selected before Show so that the form opens on it.
        ''' </summary>
        Public Overrides Sub startFunction(args As Framework.FunctionArguments)
            Dim P As Patient.DL.PatientObject = Nothing
            If args IsNot Nothing AndAlso args.Contains("patientObject") Then
                P = CType(args("patientObject"), Patient.DL.PatientObject)

                ctrl = New FormPatient(P)
                ctrl.TabPageJournal.Select()
                ctrl.TabMain.SelectedTab = ctrl.TabPageJournal

                ctrl.Show()
                ' The close handler makes the form's closing complete this function as Canceled.
                AddHandler ctrl.Closed, AddressOf formclosed
            Else
                Throw New ArgumentException("PatientObject is missing.")
            End If

            ' As in FormBookingUIP, the hosted ctrlDummy hides its parent form once it becomes
            ' visible.
            ctrlD = New ctrlDummy
            Me.MainControl = ctrlD
        End Sub

        Sub formclosed(Sender As Object, E As EventArgs)
            Dim eArgs As Framework.FunctionCompleteEventArgs = New Framework.FunctionCompleteEventArgs
            eArgs.CompletionStatus = Framework.enumFunctionCompletionStatus.Canceled
            MyBase.OnFunctionCompletion(Me, eArgs)
        End Sub
    End Class

    ''' <summary>
    ''' Modul UI Process til åbning af Brevflet
    ''' </summary>
    ''' <remarks></remarks>
    Public Class FormMailMergeNOPUIP
        Inherits PrireRel.CybeTor.Framework.BaseUIP

        Private WithEvents ctrlD As ctrlDummy
        Sub New()
            MyBase.new()
            Me.FunctionID = "M4031"
            Me.FunctionName = "Brevflet"
        End Sub

        ' Module variables
        Private ctrl As FormPatient


        Public Overrides Sub startFunction()
            startFunction(Nothing)
        End Sub

        Public Overrides Sub startFunction(args As Framework.FunctionArguments)

            ctrlD = New ctrlDummy
            Me.MainControl = ctrlD

        End Sub

        Sub formclosed(Sender As Object, E As EventArgs)
            Dim eArgs As Framework.FunctionCompleteEventArgs = New Framework.FunctionCompleteEventArgs
            eArgs.CompletionStatus = Framework.enumFunctionCompletionStatus.Canceled
            MyBase.OnFunctionCompletion(Me, eArgs)
        End Sub
    End Class


    ''' <summary>
    ''' Modul UI Process til åbning af et patientkort
    ''' </summary>
    ''' <remarks></remarks>
    Public Class FormPatientUIP
        Inherits PrireRel.CybeTor.Framework.BaseUIP

        Private WithEvents ctrlD As ctrlDummy
        Sub New()
            MyBase.new()
            Me.FunctionID = "M50"
            Me.FunctionName = "Stamkort"
        End Sub

        ' Module variables
        Private ctrl As FormPatient


        Public Overrides Sub startFunction()
            startFunction(Nothing)
        End Sub

        ''' <summary>
        ''' Follows the same flow as FormPatientJournalUIP, but FormPatient is shown without
        ''' selecting a tab.
        ''' </summary>
        Public Overrides Sub startFunction(args As Framework.FunctionArguments)
            Dim P As Patient.DL.PatientObject = Nothing
            If args IsNot Nothing AndAlso args.Contains("patientObject") Then
                P = CType(args("patientObject"), Patient.DL.PatientObject)
                ' Find Patient form and show this
                ctrl = New FormPatient(P)
                ctrl.Show()
                AddHandler ctrl.Closed, AddressOf formclosed
            Else
                Throw New ArgumentException("PatientObject is missing.")
            End If

            ctrlD = New ctrlDummy
            Me.MainControl = ctrlD

        End Sub


        Sub formclosed(Sender As Object, E As EventArgs)
            ' The form/control is closing - fire 'finished'
            Dim eArgs As Framework.FunctionCompleteEventArgs = New Framework.FunctionCompleteEventArgs
            eArgs.CompletionStatus = Framework.enumFunctionCompletionStatus.Canceled
            MyBase.OnFunctionCompletion(Me, eArgs)
        End Sub
    End Class

    ''' <summary>
    ''' Modul UI Process til åbning af et patientkort
    ''' </summary>
    ''' <remarks></remarks>
    Public Class OpenPatientUIP
        Inherits PrireRel.CybeTor.Framework.BaseUIP

        Private WithEvents _ctrl As ctrlOpenPatient

        Sub New()
            MyBase.new()
            Me.FunctionID = "M40"
            Me.FunctionName = "Åbn patient"
        End Sub
        Public Overrides Sub startFunction()
            startFunction(Nothing)
        End Sub

        ''' <summary>
        ''' Arguments are ignored, and each call creates a fresh ctrlOpenPatient.
        ''' </summary>
        Public Overrides Sub startFunction(args As Framework.FunctionArguments)
            _ctrl = New ctrlOpenPatient
            Me.MainControl = _ctrl
        End Sub

        Private Sub _ctrl_RequestClose() Handles _ctrl.RequestClose
            If Me.IsCallbackRequired Then
            End If
            ' The control's DialogResult decides the outcome. OK completes as Successful, and any
            ' other value, including the initial None, completes as Canceled; neither outcome
            ' returns values.
            If _ctrl.DialogResult = DialogResult.OK Then
                Dim eArgs As Framework.FunctionCompleteEventArgs = New Framework.FunctionCompleteEventArgs
                eArgs.CompletionStatus = Framework.enumFunctionCompletionStatus.Successful
                Me.OnFunctionCompletion(Me, eArgs)
            Else
                ' Abort is same as return nothing..
                Dim eArgs As Framework.FunctionCompleteEventArgs = New Framework.FunctionCompleteEventArgs
                eArgs.CompletionStatus = Framework.enumFunctionCompletionStatus.Canceled
                Me.OnFunctionCompletion(Me, eArgs)
            End If

        End Sub

    End Class

End Namespace
