''' <summary>
''' Values of AvailabilityObject.Period: 1 even weeks, 2 odd weeks, 3 every week (the week-type
''' choices "Lige", "Ulige", "Alle").
''' </summary>
Public Enum PeriodEnum
    Period1 = 1
    Period2 = 2
    Periodic = 3
End Enum
