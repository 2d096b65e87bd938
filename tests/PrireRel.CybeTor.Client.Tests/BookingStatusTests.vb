Imports PrireRel.CybeTor

''' <summary>
''' The booking lists group the status codes of the keyword bookingStatus into blocks: 0 to 199 are
''' the need statuses that today's list leaves out, the other codes go by hundreds.
''' </summary>
<TestFixture>
Public Class BookingStatusTests

    <Test>
    Public Sub StatusCodesFallIntoTheirBlock()
        Dim need As New BookingStatus(150)
        Assert.AreEqual(0, need.StartRange)
        Assert.AreEqual(199, need.EndRange)

        Dim arrived As New BookingStatus("537")
        Assert.AreEqual(500, arrived.StartRange)
        Assert.AreEqual(599, arrived.EndRange)
    End Sub

End Class
