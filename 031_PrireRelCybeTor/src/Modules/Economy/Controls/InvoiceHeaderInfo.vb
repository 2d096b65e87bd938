' Groups a patient, a clinic, a contract invoice and a dictionary of SpecialInfoBag entries with
' an invoice count, three expense totals and two treatment flags, exposing each as a read/write
' property that only stores and returns its field.
Imports System.Collections.Generic
Imports PrireRel.CybeTor.Modules.Economy.Data
Imports PrireRel.CybeTor.Patient.DL
Imports PrireRel.CybeTor.Clinic.DL

Namespace Modules.Economy.Controls
    ''' <summary>
    ''' No property touches another field, so callers must keep related values consistent
    ''' themselves.
    ''' </summary>
    Public Class InvoiceHeaderInfo

        ''' <summary>
        ''' No constructor fills the object fields, so they stay Nothing until their property is
        ''' set.
        ''' </summary>
        Private _Patient As PatientObject
        Private _Clinic As ClinicObject
        ''' <summary>
        ''' The property stores and returns this same Dictionary instance, so changes made through
        ''' the caller's reference are seen here and the reverse. It is Nothing until assigned, so
        ''' check it before indexing.
        ''' </summary>
        Private _SpecialDates As Dictionary(Of Integer, SpecialInfoBag)
        Private _Invoice As ContractInvoiceObject
        Private _TotalInvoiceCount As Integer
        ''' <summary>
        ''' The three totals are independent. For example, setting patient 100 and county 300 leaves
        ''' TotalExpences at 0 unless it is set as well.
        ''' </summary>
        Private _TotalExpences As Double
        Private _TotalPatientExpences As Double
        Private _TotalCountyExpences As Double
        ''' <summary>
        ''' Both flags default to False until set.
        ''' </summary>
        Private _EmergencyTreatment As Boolean
        Private _IsSpecialTreatement As Boolean

        Public Property EmergencyTreatment() As Boolean
            Get
                Return _EmergencyTreatment
            End Get
            Set(ByVal value As Boolean)
                _EmergencyTreatment = value
            End Set
        End Property

        Public Property SpecialDates() As Dictionary(Of Integer, SpecialInfoBag)
            Get
                Return _SpecialDates
            End Get
            Set(ByVal value As Dictionary(Of Integer, SpecialInfoBag))
                _SpecialDates = value
            End Set
        End Property

        Public Property Clinic() As ClinicObject
            Get
                Return _Clinic
            End Get
            Set(ByVal value As ClinicObject)
                _Clinic = value
            End Set
        End Property

        Public Property Invoice() As ContractInvoiceObject
            Get
                Return _Invoice
            End Get
            Set(ByVal value As ContractInvoiceObject)
                _Invoice = value
            End Set
        End Property


        Public Property Patient() As PatientObject
            Get
                Return _Patient
            End Get
            Set(ByVal Value As PatientObject)
                _Patient = Value
            End Set
        End Property

        Public Property TotalInvoiceCount() As Integer
            Get
                Return _TotalInvoiceCount
            End Get
            Set(ByVal Value As Integer)
                _TotalInvoiceCount = Value
            End Set
        End Property

        Public Property TotalExpences() As Double
            Get
                Return _TotalExpences
            End Get
            Set(ByVal Value As Double)
                _TotalExpences = Value
            End Set
        End Property

        Public Property TotalPatientExpences() As Double
            Get
                Return _TotalPatientExpences
            End Get
            Set(ByVal Value As Double)
                _TotalPatientExpences = Value
            End Set
        End Property

        Public Property TotalCountyExpences() As Double
            Get
                Return _TotalCountyExpences
            End Get
            Set(ByVal Value As Double)
                ' Visual Basic names are case-insensitive, so value here is the Value parameter.
                _TotalCountyExpences = value
            End Set
        End Property



        Public Property IsSpecialTreatement() As Boolean
            Get
                Return _IsSpecialTreatement
            End Get
            Set(ByVal Value As Boolean)
                _IsSpecialTreatement = Value
            End Set
        End Property

    End Class

End Namespace
