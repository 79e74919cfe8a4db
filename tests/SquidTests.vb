Public Class SquidTests
    <Fact>
    Public Sub PlayedTuneReachesTheDeviceAsNoteOnAndOff()
        Dim P As Squid.MML = NewPlayer()
        Dim Err As Integer = -1
        Dim From As Integer = Mark()
        Assert.True(P.Play("L32CE", Err))
        Assert.Equal(0, Err)
        Assert.Equal({"703C90", "703C80", "704090", "704080"}, Sent(From, 4))
    End Sub
End Class
