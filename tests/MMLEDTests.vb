Public Class MMLEDTests
    <Fact>
    Public Sub EditorFormOpens()
        Dim Ready As String = OutFile
        Using F As New MMLED.MMLED
            F.Show()
            Application.DoEvents()
            Assert.True(F.Visible)
            Assert.True(F.picKeyboard.Visible)
            F.Close()
        End Using
    End Sub
End Class
