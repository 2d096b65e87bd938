Namespace Patient.UI
Partial Class ctrlFindPatients
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents TextPatientCPR As PrireRel.Controls.TextBox
    Friend WithEvents TextPatientName As PrireRel.Controls.TextBox
    Friend WithEvents LabelPatientCpr As PrireRel.Controls.Label
    Friend WithEvents LabelPatientName As PrireRel.Controls.Label
    Friend WithEvents MenuItemChoose As MenuItem
    Friend WithEvents Label11 As PrireRel.Controls.Label
    Friend WithEvents ButtonJournalSearch As PrireRel.Controls.Button
    Friend WithEvents Label12 As PrireRel.Controls.Label
    Friend WithEvents ComboBoxJournalSearch As PrireRel.Controls.ComboBox
    Friend WithEvents ButtonCreateRangedBooking As PrireRel.Controls.Button
    Friend WithEvents CheckBoxBookingType As PrireRel.Controls.CheckBox
    Friend WithEvents CheckBoxBookingTypeCategory As PrireRel.Controls.CheckBox
    Friend WithEvents TextBoxJournalSearch As PrireRel.Controls.TextBox
End Class
End Namespace
