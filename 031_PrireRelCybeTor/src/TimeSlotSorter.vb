' Orders time slot objects by start time. Slots that start at the same time are ordered by their
' chair's name, which is looked up by chair id through the chair data manager.
Imports PrireRel.Utils
Imports PrireRel.General
Imports PrireRel.CybeTor.Data
Public Class TimeSlotSorter
    Implements IComparer


    ''' <summary>
    ''' Example: two slots at 09:00 on chairs named "B" and "A" give a positive result, so the "A"
    ''' slot sorts first. Each call performs two name lookups, even when the start times differ.
    ''' </summary>
    Function Compare(x As Object, y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim L1 As TimeSlotObject = CType(x, TimeSlotObject)
        Dim L2 As TimeSlotObject = CType(y, TimeSlotObject)
        Dim returnval As Integer
        Dim DT1 As DateTime
        Dim DT2 As DateTime
        DT1 = L1.StartTime
        DT2 = L2.StartTime
        Dim CH1Name = DataManagerFactory.ChairDataManager.GetNameById(L1.ChairId)
        Dim CH2Name = DataManagerFactory.ChairDataManager.GetNameById(L2.ChairId)


        If DT1.Equals(DT2) Then
            returnval = CH1Name.CompareTo(CH2Name)
        Else
            returnval = DT1.CompareTo(DT2)
        End If
        Return returnval
    End Function 'IComparer.Compare
End Class
