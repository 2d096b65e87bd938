''' <summary>
''' Holds the client-wide configuration, resource pool, clinic finder and message handler, most of
''' which Main assigns at startup, plus a journal default-action enum.
''' </summary>
Public Module Statics
    Public LORVAFENConfiguration As ConfigurationManager
    Public LORVAFENResourcePool As ResourcePool
    Public LORVAFENClinics As FormFindClinics
    Public LORVAFENMessageHandler As New MessageHandler

    Public Enum JournalDefaultAction As Byte
        SpørgBruger = 1
        TilføjAltid = 2
        TilføjAldrig = 3
    End Enum
End Module
