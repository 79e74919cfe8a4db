Imports Squid

''' <summary>
''' Each test drives a player from NewPlayer at tempo 240 and reads the recorded short messages. In
''' each hex string the last byte pair is the status (9n note-on, 8n note-off, Bn controller, Cn
''' program, on channel n), the middle pair is the key or controller, and the first pair is the
''' velocity or value.
''' </summary>
Public Class SquidTests
    ' The three controller groups that "!" (value 80) and "*" (value 40) send on channel 0.
    Private Shared Function Groups(ByVal Value As String) As String()
        ' Each group is five controller messages on channel 0 that differ only in the second
        ' message's value (08, 09, 0A); the third message carries Value.
        Return {"0163B0", "0862B0", Value & "06B0", "FF65B0", "FF64B0",
                "0163B0", "0962B0", Value & "06B0", "FF65B0", "FF64B0",
                "0163B0", "0A62B0", Value & "06B0", "FF65B0", "FF64B0"}
    End Function

    <Fact>
    Public Sub PlayOnCurrentChannelSendsKeysAndVelocities()
        Dim P As MML = NewPlayer()
        Dim Err As Integer = -1
        P.Channel = 2
        Dim From As Integer = Mark()
        ' Trace: C+ is key 61, D# and E- are both 63, and R sends nothing. O4C is 48, > raises it
        ' to 60 and << drops it to 36. V10 sets velocity 80 (10 × 8) and @V5 sets it to 5
        ' directly, all on channel 2.
        Assert.True(P.Play("L64C+D#E-RO4C>C<<CV10C@V5C", Err))
        Assert.Equal(0, Err)
        Assert.Equal({"703D92", "703D82", "703F92", "703F82", "703F92", "703F82", "703092", "703082",
                      "703C92", "703C82", "702492", "702482", "502492", "502482", "052492", "052482"}, Sent(From, 16))
    End Sub

    <Fact>
    Public Sub PlayReportsEmptyTuneAndBusyChannel()
        Dim P As MML = NewPlayer()
        Dim Err As Integer = -1
        ' Err gives the reason Play refused: 1 for an empty tune, 2 while the channel still plays
        ' the previous tune.
        Assert.False(P.Play("", Err))
        Assert.Equal(1, Err)
        Dim From As Integer = Mark()
        Assert.True(P.Play("L2CC", Err))
        Assert.False(P.Play("D", Err))
        Assert.Equal(2, Err)
        ' Stops the half notes and waits for their messages, so they cannot spill past the next
        ' test's Mark.
        P.StopAll()
        Sent(From, 2)
    End Sub

    <Fact>
    Public Sub EveryTunePlaysOnItsOwnChannel()
        Dim P As MML = NewPlayer()
        Dim From As Integer = Mark()
        ' Each tune goes to the channel matching its position, 0 then 1. The two play at once, so
        ' the results are sorted.
        Assert.True(P.Play("L16C", "L16D"))
        Assert.Equal({"703C80", "703C90", "703E81", "703E91"}, Sent(From, 4).OrderBy(Function(S) S).ToArray())
        From = Mark()
        ' MmlSet names its channel itself, so G reaches channel 9.
        Assert.True(P.Play(New MML.MmlSet() {New MML.MmlSet With {.Channel = 0, .MML = "L16C"},
                                             New MML.MmlSet With {.Channel = 1, .MML = "L16E"},
                                             New MML.MmlSet With {.Channel = 9, .MML = "L16G"}}))
        Assert.Equal({"703C80", "703C90", "704081", "704091", "704389", "704399"}, Sent(From, 6).OrderBy(Function(S) S).ToArray())
    End Sub

    <Fact>
    Public Sub EmptyTuneStartsNone()
        Dim P As MML = NewPlayer()
        Dim From As Integer = Mark()
        ' If any tune in the call is empty, Play returns False and none of them starts, so nothing
        ' is recorded.
        Assert.False(P.Play(New String() {}))
        Assert.False(P.Play("L64C", ""))
        Assert.False(P.Play(New MML.MmlSet() {}))
        Assert.False(P.Play(New MML.MmlSet() {New MML.MmlSet With {.Channel = 0, .MML = "L64C"},
                                              New MML.MmlSet With {.Channel = 1, .MML = ""}}))
        Assert.Empty(Sent(From, 0))
    End Sub

    <Fact>
    Public Sub ProgramChangeAndChordsUseTheChordChannels()
        Dim P As MML = NewPlayer()
        Dim Err As Integer
        P.Channel = 1
        P.ChordChannel1 = 12
        Dim From As Integer = Mark()
        ' Trace: @40 goes to the tune's channel 1 and to chord channels 12, 4, 5, 6 and 7. [Cm]
        ' sends C, E-flat and G (60, 63, 67) on channels 12, 4 and 5, with all note-ons before the
        ' note-offs. (CE>C) lists its own notes, 60, 64 and 72. [C9] spreads five notes over all
        ' five chord channels, and (D-E+) gives 61 and 65.
        P.Play("@40L64[Cm](CE>C)[C9](D-E+)", Err)
        Assert.Equal({"0028C1", "0028CC", "0028C4", "0028C5", "0028C6", "0028C7",
                      "703C9C", "703F94", "704395", "703C8C", "703F84", "704385",
                      "703C9C", "704094", "704895", "703C8C", "704084", "704885",
                      "703C9C", "704094", "704395", "704696", "704A97", "703C8C", "704084", "704385", "704686", "704A87",
                      "703D9C", "704194", "703D8C", "704184"}, Sent(From, 32))
    End Sub

    <Fact>
    Public Sub TupletSplitsOneLengthOverItsNotes()
        Dim P As MML = NewPlayer()
        Dim Err As Integer
        Dim From As Integer = Mark()
        ' The three notes share one eighth and play in order as keys 61, 62 and 63.
        P.Play("{C+DE-}8", Err)
        Assert.Equal({"703D90", "703D80", "703E90", "703E80", "703F90", "703F80"}, Sent(From, 6))
    End Sub

    <Fact>
    Public Sub TempoSetsTheDefaultLength()
        Dim P As MML = NewPlayer()
        Dim Err As Integer
        Dim From As Integer = Mark()
        P.Play("CT120C", Err)
        ' Column 0 holds the recorded milliseconds. At(1) − At(0) is how long the first C sounded,
        ' and At(3) − At(2) the second.
        Dim At() As Integer = Sent(From, 4, 0).Select(Function(T) Integer.Parse(T)).ToArray()
        ' With Q7 a quarter sounds 219 ms at tempo 240 and 437 ms at tempo 120.
        Assert.InRange(At(1) - At(0), 200, 400)
        Assert.InRange(At(3) - At(2), 420, 700)
    End Sub

    <Fact>
    Public Sub TranspositionShiftsKeysAndWrapsWithinTheOctave()
        Dim P As MML = NewPlayer()
        Dim Err As Integer
        Dim From As Integer = Mark()
        ' An underscore sets a transposition for the notes after it. _D moves C (60) up to 62,
        ' while _F+ and _B- give 54 and 58: 60 + 6 and 60 + 10 wrap down an octave.
        P.Play("L64_DC_F+C_B-C", Err)
        Assert.Equal({"703E90", "703E80", "703690", "703680", "703A90", "703A80"}, Sent(From, 6))
    End Sub

    <Fact>
    Public Sub ControllerGroups()
        Dim P As MML = NewPlayer()
        Dim Err As Integer
        Dim From As Integer = Mark()
        ' ! sends the group carrying 80 and * the group carrying 40.
        P.Play("!*", Err)
        Assert.Equal(Groups("80").Concat(Groups("40")), Sent(From, 30))
    End Sub

    <Fact>
    Public Sub StopAndCancelEndATuneAtItsNextToken()
        Dim P As MML = NewPlayer()
        Dim Err As Integer
        ' Each way of stopping is tried on the same half-note tune while P.Channel is 1: all
        ' channels, no argument, channel 1 by number, and a list containing 1.
        Dim Stops() As Func(Of Boolean) = {Function() P.StopAll(), Function() P.Cancel(), Function() P.Cancel(1), Function() P.Cancel(2, 1)}
        For Each StopIt As Func(Of Boolean) In Stops
            P.Channel = 1
            Dim From As Integer = Mark()
            P.Play("L2CCC", Err)
            Sent(From, 1)
            Assert.True(StopIt())
            Threading.Thread.Sleep(600)
            ' Each stop returns True and lets only the first C's note-on and note-off through.
            Assert.Equal({"703C91", "703C81"}, Sent(From, 2))
        Next
        ' An empty channel list stops nothing and returns False.
        Assert.False(P.Cancel(New Integer() {}))
    End Sub

    <Fact>
    Public Sub TestSendsItsFixedSequence()
        Dim P As MML = NewPlayer()
        Dim From As Integer = Mark()
        ' Test sends program 56 on channel 0, a C, the 80 group, C D E D C, the 40 group, and a
        ' final C.
        P.Test()
        Dim Expected As New List(Of String) From {"0038C0", "703C90", "703C80"}
        Expected.AddRange(Groups("80"))
        Expected.AddRange({"703C90", "703C80", "703D90", "703D80", "703E90", "703E80", "703D90", "703D80", "703C90", "703C80"})
        Expected.AddRange(Groups("40"))
        Expected.AddRange({"703C90", "703C80"})
        Assert.Equal(Expected, Sent(From, Expected.Count))
    End Sub
End Class
