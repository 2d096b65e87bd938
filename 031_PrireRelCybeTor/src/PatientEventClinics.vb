' Holds clinic ids and names for a patient event as two plain string properties.
Option Strict On
Option Explicit On

Public Class PatientEventClinics
#Region " Members "

#End Region
#Region " Constructors "

#End Region
#Region " Properties "
    Public Property Ids As String
    Public Property Names As String

#End Region
#Region " Methods "

#End Region
End Class
