Imports System.Reflection

Public Class MMLEDTests
    ''' <summary>
    ''' Text the editor writes into a freshly reset box: tempo 120, octave 5, gate 7, volume 112,
    ''' default length a quarter. The velocity byte 70 hex in the expected messages is this 112.
    ''' </summary>
    Private Const Header As String = "T120O5Q7@V112L4"

    ''' <summary>Delivers an event to a control the way Windows Forms does, through its On… method.</summary>
    Private Shared Sub Raise(ByVal Target As Object, ByVal Method As String, ByVal Args As EventArgs)
        ' The NonPublic and Instance flags on the runtime type find the protected On… methods a
        ' control inherits. A wrong method name makes GetMethod return Nothing, and the call then
        ' throws.
        Target.GetType().GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {Args})
    End Sub

    ''' <summary>
    ''' Delivers a single left-button press at X, Y in client pixels. Method picks OnMouseUp or
    ''' OnMouseDown, whichever the control reacts to.
    ''' </summary>
    Private Shared Sub Click(ByVal Target As Control, ByVal X As Integer, ByVal Y As Integer, ByVal Method As String)
        Raise(Target, Method, New MouseEventArgs(MouseButtons.Left, 1, X, Y, 0))
    End Sub

    <Fact>
    Public Sub StartCreatesThePlayerAndFillsTheTables()
        Using F As MMLED.MMLED = Open()
            Assert.True(F.Visible)
            Assert.True(F.picKeyboard.Visible)
            Assert.Equal(Header, F.rtfMML00.Text)
            ' The tone list index maps straight to the @ program number: index 40 writes @40 in a
            ' later test.
            Assert.Equal(128, F.cboTone.Items.Count)
            Assert.Equal("Trumpet", F.cboTone.Items(56))
            ' The chord tab holds 30 buttons, the last one D♭sus4, and tabB holds 15.
            Assert.Equal(30, F.tabC.Controls.Count)
            Assert.Equal("D♭sus4", F.tabC.Controls(29).Text)
            Assert.Equal(15, F.tabB.Controls.Count)
        End Using
    End Sub

    <Fact>
    Public Sub NewScoreClearsOneOrAllBoxesAndWritesTheHeader()
        Using F As MMLED.MMLED = Open()
            F.rtfMML00.Text = "CDE"
            F.tabChannel.SelectedIndex = 1
            F.rtfMML01.Text = "EFG"
            ' With chkNewAll off, only the selected tab's box (channel 1) is reset to the header,
            ' and channel 0 keeps CDE.
            F.btnNew.PerformClick()
            Assert.Equal("CDE", F.rtfMML00.Text)
            Assert.Equal(Header, F.rtfMML01.Text)
            F.chkNewAll.Checked = True
            F.txtTempo.Text = "150"
            ' With chkNewAll on, channel 0 is emptied and the selected box gets a header carrying
            ' txtTempo's 150 in place of 120.
            F.mnuFileNew.PerformClick()
            Assert.Equal("", F.rtfMML00.Text)
            Assert.Equal("T150O5Q7@V112L4", F.rtfMML01.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SettingControlsWriteTheirCommands()
        Using F As MMLED.MMLED = Open()
            F.txtTempo.Text = "180"
            ' The tempo is written when the box validates, not as it is typed.
            Raise(F.txtTempo, "OnValidating", New ComponentModel.CancelEventArgs)
            F.cboTone.SelectedIndex = 40
            F.barOctave.Value = 6
            ' The bars write on mouse-up, and each command appears once after the header, in the
            ' order the controls were set.
            Click(F.barOctave, 0, 0, "OnMouseUp")
            F.barGateStep.Value = 5
            Click(F.barGateStep, 0, 0, "OnMouseUp")
            F.barVolume.Value = 100
            Click(F.barVolume, 0, 0, "OnMouseUp")
            Assert.Equal(Header & "T180@40O6Q5@V100", F.rtfMML00.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LengthRestDotAndTieButtonsWriteTheirMarks()
        Using F As MMLED.MMLED = Open()
            F.rtfMML00.Text = ""
            F.btnRest04.PerformClick()
            F.radNote08.PerformClick()
            F.btnNote16.PerformClick()
            F.btnRest04.PerformClick()
            F.btnRest08.PerformClick()
            F.btnDot1.PerformClick()
            F.btnDot2.PerformClick()
            F.btnTie.PerformClick()
            ' Trace: R has no length because 4 is already the default. radNote08 writes L8 and
            ' makes the eighth the default, so the sixteenth button writes just 16, the quarter
            ' rest needs R4 and the eighth rest is a plain R. The dot buttons add one and two
            ' dots, and the tie writes ^.
            Assert.Equal("RL816R4R...^", F.rtfMML00.Text)
        End Using
    End Sub

    <Fact>
    Public Sub KeyboardWritesAndPreviewsTheNoteAndViewsCycle()
        Using F As MMLED.MMLED = Open()
            Dim From As Integer = Mark()
            ' (15, 150) is the lowest white key. O3C is written and previewed as a note-on and
            ' note-off of key 24 hex (36) on channel 0.
            Click(F.picKeyboard, 15, 150, "OnMouseUp")
            Assert.Equal({"702490", "702480"}, Sent(From, 2))
            ' (30, 50) hits the black key above it, so C+ is written without a new octave mark;
            ' (1045, 150) then reaches O7B.
            Click(F.picKeyboard, 30, 50, "OnMouseUp")
            Click(F.picKeyboard, 1045, 150, "OnMouseUp")
            Assert.Equal(Header & "O3CC+O7B", F.rtfMML00.Text)
            ' The last preview is dropped: channel 0 still plays the one before.
            Assert.Equal({"702490", "702480", "702590", "702580"}, Sent(From, 4))

            ' Each press moves to the next view: keyboard, chord tabs, staff, then back to the
            ' keyboard.
            F.btnChange.PerformClick()
            Assert.True(F.tabChord.Visible And Not F.picKeyboard.Visible)
            F.btnChange.PerformClick()
            Assert.True(F.pnlFiveLines.Visible And Not F.tabChord.Visible)
            F.btnChange.PerformClick()
            Assert.True(F.picKeyboard.Visible And Not F.pnlFiveLines.Visible)

            F.rtfMML00.Text = "CE"
            F.rtfMML00.Select(1, 0)
            ' A chord button inserts its name in brackets at the caret and leaves the caret after
            ' it, so the second chord lands after the first.
            Raise(F.tabC.Controls(1), "OnClick", EventArgs.Empty)
            Raise(F.tabC.Controls(0), "OnClick", EventArgs.Empty)
            Assert.Equal("C[Cm][C]E", F.rtfMML00.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StaffWritesNotesInTheChosenKeyAndAccidentalButtonsChangeThem()
        Using F As MMLED.MMLED = Open()
            F.rtfMML00.Text = ""
            ' Two presses from the keyboard view reach the staff.
            F.btnChange.PerformClick()
            F.btnChange.PerformClick()
            F.btnKeys.PerformClick()
            Assert.True(F.pnlKeys.Visible)
            ' Cancel closes the key panel without choosing a key, so the first F below stays
            ' natural.
            F.btnCancel.PerformClick()
            Assert.False(F.pnlKeys.Visible)
            ' Treble staff: y 44 is F5, y 20 is B5; bass staff: y 30 is C4.
            Click(F.pnlInput, 200, 44, "OnMouseUp")
            F.btnKeys.PerformClick()
            ' A click inside the key grid picks a signature that sharpens F but not B, then closes
            ' the panel.
            Click(F.picKeys, 88 + 40, 10 + 50, "OnMouseDown")
            Assert.False(F.pnlKeys.Visible)
            ' Below the rows and in the last pixel column: the panel hides, the key stays.
            F.btnKeys.PerformClick()
            Click(F.picKeys, 100, 230, "OnMouseDown")
            Assert.False(F.pnlKeys.Visible)
            F.btnKeys.PerformClick()
            Click(F.picKeys, 704, 50, "OnMouseDown")
            Assert.False(F.pnlKeys.Visible)
            ' In that key the same F position now writes F+ and B stays B. The bass-staff C lies
            ' an octave lower, so < is written before it.
            Click(F.pnlInput, 200, 44, "OnMouseUp")
            Click(F.pnlInput, 200, 20, "OnMouseUp")
            Click(F.pnlInput, 500, 30, "OnMouseUp")
            Assert.Equal("FF+B<C", F.rtfMML00.Text)

            ' Each accidental button respells the note just before the caret by its semitone
            ' shift, using sharps: C+2 gives D+, D+−1 gives D, D−2 gives C, and C−1 gives B.
            F.btnSharp.PerformClick()
            Assert.EndsWith("<C+", F.rtfMML00.Text)
            F.btnDoubleSharp.PerformClick()
            Assert.EndsWith("<D+", F.rtfMML00.Text)
            F.btnFlat.PerformClick()
            Assert.EndsWith("<D", F.rtfMML00.Text)
            F.btnDoubleFlat.PerformClick()
            Assert.EndsWith("<C", F.rtfMML00.Text)
            F.btnSharp.PerformClick()
            ' Natural removes the sharp just added.
            F.btnNatural.PerformClick()
            Assert.EndsWith("<C", F.rtfMML00.Text)
            F.btnFlat.PerformClick()
            Assert.EndsWith("<B", F.rtfMML00.Text)
            F.btnDoubleSharp.PerformClick()
            Assert.EndsWith("<C+", F.rtfMML00.Text)
            ' Outside both staves nothing is written.
            Click(F.pnlInput, 300, 44, "OnMouseUp")
            Assert.EndsWith("<C+", F.rtfMML00.Text)

            ' Notes and marks entered inside the text leave the caret after them.
            F.rtfMML00.Text = "CE"
            F.rtfMML00.Select(1, 0)
            ' Both clicks insert C at the caret. Each sharp press then raises the second C by a
            ' semitone, first to C+ and then to D.
            Click(F.pnlInput, 500, 30, "OnMouseUp")
            Click(F.pnlInput, 500, 30, "OnMouseUp")
            F.btnSharp.PerformClick()
            F.btnSharp.PerformClick()
            Assert.Equal("CCDE", F.rtfMML00.Text)
            F.rtfMML00.Text = "CD++E"
            F.rtfMML00.Select(4, 0)
            ' Two naturals pressed after D++ leave a plain D.
            F.btnNatural.PerformClick()
            F.btnNatural.PerformClick()
            Assert.Equal("CDE", F.rtfMML00.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PlaySoundsCheckedChannelsAndStopEndsThem()
        Using F As MMLED.MMLED = Open()
            F.rtfMML00.Text = "L64C"
            F.rtfMML02.Text = "L64[C]"
            F.chkChannel02.Checked = True
            For Each Box As CheckBox In F.grpChord.Controls
                ' String comparison checks chkChord10 through chkChord12 and clears every other
                ' chord box.
                Box.Checked = Box.Name >= "chkChord10" And Box.Name <= "chkChord12"
            Next
            Dim From As Integer = Mark()
            F.btnPlay.PerformClick()
            ' The [C] in channel 2's tune sounds its root, third and fifth (keys 60, 64, 67) on
            ' channels 10, 11 and 12, while channel 0 plays its own C. The tunes run side by side,
            ' so the list is sorted before comparing.
            Assert.Equal({"703C80", "703C8A", "703C90", "703C9A", "70408B", "70409B", "70438C", "70439C"},
                         Sent(From, 8).OrderBy(Function(S) S).ToArray())

            F.rtfMML00.Text = "L2CCC"
            F.chkChannel02.Checked = False
            From = Mark()
            F.btnPlay.PerformClick()
            ' Waits until the first half note has started.
            Sent(From, 1)
            F.btnStop.PerformClick()
            Threading.Thread.Sleep(600)
            ' Stop takes effect at the next token, so only the first C's note-on and note-off are
            ' sent.
            Assert.Equal({"703C90", "703C80"}, Sent(From, 2))
        End Using
    End Sub

    <Fact>
    Public Sub StaccatoWrapsTheSelectionAndTypingDropsDisallowedKeys()
        Using F As MMLED.MMLED = Open()
            F.rtfMML00.Text = "ACDEF"
            F.rtfMML00.Select(1, 3)
            F.mnuEditStaccato.PerformClick()
            ' The selection is wrapped in Q4 … Q7, which returns to the header's gate;
            ' staccatissimo does the same with Q2.
            Assert.Equal("AQ4CDEQ7F", F.rtfMML00.Text)
            F.rtfMML00.Select(8, 1)
            F.mnuEditStaccatissimo.PerformClick()
            Assert.Equal("AQ4CDEQ7Q2FQ7", F.rtfMML00.Text)

            Dim Typed As New KeyPressEventArgs("c"c)
            Raise(F.rtfMML00, "OnKeyPress", Typed)
            ' KeyPress drops a key by marking it Handled: lowercase c passes and z is rejected.
            Assert.False(Typed.Handled)
            Dim Wrong As New KeyPressEventArgs("z"c)
            Raise(F.rtfMML00, "OnKeyPress", Wrong)
            Assert.True(Wrong.Handled)
        End Using
    End Sub
End Class
