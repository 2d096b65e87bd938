Namespace Patient.UI
Partial Class ctrlFindPatients
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents CheckSelectAll As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxAddToList As PrireRel.Controls.CheckBox
    Friend WithEvents ButtonAddPatientJournalNote As PrireRel.Controls.Button
    Friend WithEvents GroupBoxSearchContext As PrireRel.Controls.GroupBox
    Friend WithEvents CheckBoxGenderBoy As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxGenderGirl As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxSearchArchive As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxSearchActive As PrireRel.Controls.CheckBox
    Friend WithEvents LabelSex As PrireRel.Controls.Label
    Friend WithEvents LabelArchiveStatus As PrireRel.Controls.Label
    Friend WithEvents CheckBoxAutomaticallyMaintained As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxManuallyMaintained As PrireRel.Controls.CheckBox
    Friend WithEvents LabelMaintenance As PrireRel.Controls.Label
    Friend WithEvents GroupSearchParam As PrireRel.Controls.GroupBox
    Friend WithEvents TabControl1 As PrireRel.Controls.TabControl
    Friend WithEvents TabPageBasis As System.Windows.Forms.TabPage
    Friend WithEvents ControlClinicSelectorClinic As PrireRel.CybeTor.Controls.ClinicSelector
    Friend WithEvents TextBoxAgeTo As PrireRel.Controls.TextBox
    Friend WithEvents LabelAgeTo As PrireRel.Controls.Label
    Friend WithEvents TextClass As PrireRel.Controls.TextBox
    Friend WithEvents Label1 As PrireRel.Controls.Label
    Friend WithEvents LabelClass As PrireRel.Controls.Label
    Friend WithEvents TextBoxAgeFrom As PrireRel.Controls.TextBox
    Friend WithEvents LabelAgeFrom As PrireRel.Controls.Label
    Friend WithEvents LabelClinic As PrireRel.Controls.Label
    Friend WithEvents TabPageDentist As System.Windows.Forms.TabPage
    Friend WithEvents ComboBoxDentist As PrireRel.Controls.ComboBox
    Friend WithEvents Label4 As PrireRel.Controls.Label
    Friend WithEvents TabPageAddress As System.Windows.Forms.TabPage
    Friend WithEvents TextBoxEmail As PrireRel.Controls.TextBox
    Friend WithEvents TextBoxPhone As PrireRel.Controls.TextBox
    Friend WithEvents Label8 As PrireRel.Controls.Label
    Friend WithEvents Label7 As PrireRel.Controls.Label
    Friend WithEvents TextBoxZipCode As PrireRel.Controls.TextBox
    Friend WithEvents Label6 As PrireRel.Controls.Label
    Friend WithEvents TextBoxAddress As PrireRel.Controls.TextBox
    Friend WithEvents LabelAddress As PrireRel.Controls.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TextBoxInstitut As PrireRel.Controls.TextBox
    Friend WithEvents Label3 As PrireRel.Controls.Label
    Friend WithEvents CleverComboSchool As PrireRel.Controls.ComboBox
    Friend WithEvents LabelSchool As PrireRel.Controls.Label
    Friend WithEvents CheckClinicLocked As PrireRel.Controls.CheckBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents ComboBoxBookingCategory As PrireRel.Controls.ComboBox
    Friend WithEvents DateTimePickerWithoutBookingsAfterDate As PrireRel.Controls.DateTimePicker
    Friend WithEvents ComboBoxBookingType As PrireRel.Controls.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxWithoutBookings As PrireRel.Controls.CheckBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents ComboBoxOrtoStatus As PrireRel.Controls.ComboBox
    Friend WithEvents LabelOrtoStatus As PrireRel.Controls.Label
    Friend WithEvents ComboBoxPatientStatus As PrireRel.Controls.ComboBox
    Friend WithEvents Label2 As PrireRel.Controls.Label
    Friend WithEvents TextPatientLastName As PrireRel.Controls.TextBox
    Friend WithEvents LabelLastName As PrireRel.Controls.Label
    Friend WithEvents ButtonNewSearch As PrireRel.Controls.Button
    Friend WithEvents ButtonSearch As PrireRel.Controls.Button
End Class
End Namespace
