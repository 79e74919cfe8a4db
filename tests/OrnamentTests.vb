''' <summary>
''' Checks each edit-menu ornament on a selection placed between two rests. The selected notes
''' become a brace tuplet, and the written length, dot included, moves after the closing brace. For
''' example, C+8. becomes four C+D pairs inside {}8., and GC4 walks down the naturals G F E D C. An
''' empty selection leaves the text unchanged. A written mordente plays C, B (written C-), C on
''' channel 0.
''' </summary>
Public Class OrnamentTests
    <Theory>
    <InlineData("mnuEditTrillo", "C+8.", "{C+DC+DC+DC+D}8.")>
    <InlineData("mnuEditMordente", "C4", "{CC-C}4")>
    <InlineData("mnuEditPralltriller", "B16", "{BB+B}16")>
    <InlineData("mnuEditGruppetto", "E", "{FEDE}")>
    <InlineData("mnuEditArpeggio", "CEG4", "{CEG}4")>
    <InlineData("mnuEditGlissando", "GC4", "{GFEDC}4")>
    <InlineData("mnuEditPortamento", "CG", "{CC+DD+EFF+G}")>
    <InlineData("mnuEditTremolo", "G8", "{GGGGGGGG}8")>
    Public Sub OrnamentReplacesTheSelectionWithATuplet(ByVal Item As String, ByVal Selected As String, ByVal Written As String)
        Using F As MMLED.MMLED = Open()
            F.rtfMML00.Text = "R" & Selected & "R"
            F.rtfMML00.Select(1, Selected.Length)
            F.mnuEdit.DropDownItems(Item).PerformClick()
            Assert.Equal("R" & Written & "R", F.rtfMML00.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OrnamentWithNothingSelectedChangesNothing()
        Using F As MMLED.MMLED = Open()
            F.rtfMML00.Text = "CDE"
            F.rtfMML00.Select(1, 0)
            F.mnuEditTrillo.PerformClick()
            Assert.Equal("CDE", F.rtfMML00.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WrittenOrnamentPlaysItsNotes()
        Using F As MMLED.MMLED = Open()
            F.rtfMML00.Text = "T240C16"
            F.rtfMML00.Select(4, 3)
            F.mnuEditMordente.PerformClick()
            Dim From As Integer = Mark()
            F.btnPlay.PerformClick()
            Assert.Equal({"703C90", "703C80", "703B90", "703B80", "703C90", "703C80"}, Sent(From, 6))
        End Using
    End Sub
End Class
