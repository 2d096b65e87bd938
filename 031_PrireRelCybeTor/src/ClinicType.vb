Namespace Global.PrireRel.General
    ''' <summary>
    ''' Clinic type set in code. Stored clinics take their type values from the "clinicType" keyword;
    ''' the external vendors that ExternalVendorForm lists are marked with a value no keyword uses.
    ''' </summary>
    Public Enum ClinicType
        externalVendor = -1
    End Enum
End Namespace
