' Implements the editor's File and Edit menu handlers, all working on the rich text box named
' "rtfMML" plus the two-digit index of the selected tab. New, Open and Save As reset, load or
' write that box. The Edit items rewrite the selected text in place. Each handler that changes
' text calls DispMML last, because assigning Text drops the existing colouring. Ornament splits a
' selection into note names and a trailing length, then hands the notes and the neighbouring
' natural notes above and below to a caller-supplied builder.
Imports Squid
Partial Public Class MMLED
    Inherits System.Windows.Forms.Form

    Private Sub mnuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNew.Click
        Dim idx, i As Integer, R As RichTextBox
        Dim MML As String = ""

        ' With the box checked, all sixteen tabs are cleared, and each must hold a box named
        ' rtfMML00 to rtfMML15; otherwise only the selected one is cleared.
        If chkNewAll.Checked Then
            '全クリア
            For i = 0 To 15
                R = CType(tabChannel.TabPages(i).Controls("rtfMML" & i.ToString("00")), RichTextBox)
                R.Clear()
            Next i
        Else
            idx = tabChannel.SelectedIndex
            R = CType(tabChannel.SelectedTab.Controls("rtfMML" & idx.ToString("00")), RichTextBox)
            R.Clear()
        End If


        'テンポの設定
        If Integer.TryParse(txtTempo.Text, idx) Then
            ' TryParse has overwritten idx here, and a failed parse falls back to tempo 60 and
            ' shows it in the box.
            Player.Tempo = idx
        Else
            Player.Tempo = 60
            txtTempo.Text = "60"
        End If

        '基本オクターブ
        Player.Octave = barOctave.Value

        'ゲートタイム
        Player.GateStep = barGateStep.Value

        '音量
        Player.Volume = barVolume.Value

        ' The header is built in the order tempo, octave, gate time and volume, e.g.
        ' "T120O4Q8@V100".
        MML &= "T" & Player.Tempo.ToString()
        MML &= "O" & Player.Octave.ToString()
        MML &= "Q" & Player.GateStep.ToString()
        MML &= "@V" & Player.Volume.ToString()

        '音色
        If cboTone.SelectedIndex >= 0 Then
            MML &= "@" & cboTone.SelectedIndex.ToString
        End If

        '基本音長
        Dim d As String
        For Each RB As RadioButton In grpBaseNote.Controls
            If RB.Checked Then
                ' The first seven characters of the button name are dropped and zeros removed, so
                ' a suffix "08" gives "L8" and Duration 8; Integer.Parse throws if anything
                ' non-numeric is left.
                d = RB.Name.Substring(7).Replace("0", "")
                MML &= "L" & d
                Player.Duration = Integer.Parse(d)
                Exit For
            End If
        Next RB

        '選択中のタブのテキストボックスを取得
        idx = tabChannel.SelectedIndex
        ' idx is read again because the tempo parse reused it.
        R = CType(tabChannel.SelectedTab.Controls("rtfMML" & idx.ToString("00")), RichTextBox)

        ' The box was cleared above regardless; the header is only written while PlayFlag is
        ' False.
        If Not PlayFlag Then
            R.Text = MML
            DispMML(R)
        End If
    End Sub

    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        Dim Ext, S As String, idx As Integer, R As RichTextBox

        If dlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            S = dlgOpen.FileName
            ' Takes the text after the last dot; with no dot the whole name is compared, so it is
            ' rejected unless it is exactly "mml" or "txt".
            Ext = S.Substring(S.LastIndexOf(".") + 1).ToLower()
            Select Case Ext
                Case "mml", "txt"
                Case Else
                    MessageBox.Show("未対応のファイルです！", "読込エラー", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
            End Select

            idx = tabChannel.SelectedIndex
            R = CType(tabChannel.SelectedTab.Controls("rtfMML" & idx.ToString("00")), RichTextBox)
            R.Clear()
            ' The file is loaded as plain text into the selected channel only, then recoloured.
            R.LoadFile(S, RichTextBoxStreamType.PlainText)
            DispMML(R)
        End If

    End Sub

    Private Sub mnuFileSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSaveAs.Click
        Dim Ext, S As String, idx As Integer, R As RichTextBox

        If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            S = dlgSave.FileName
            Ext = S.Substring(S.LastIndexOf(".") + 1).ToLower()
            Select Case Ext
                Case "mml", "txt"
                Case Else
                    MessageBox.Show("未対応のファイルです！", "保存エラー", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
            End Select

            idx = tabChannel.SelectedIndex
            R = CType(tabChannel.SelectedTab.Controls("rtfMML" & idx.ToString("00")), RichTextBox)
            ' Only the selected channel's text is written.
            R.SaveFile(S, RichTextBoxStreamType.PlainText)
        End If

    End Sub

    Private Sub mnuFileQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileQuit.Click
        Me.Dispose()
        Application.Exit()
    End Sub

    Private Sub mnuEditStaccato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditStaccato.Click
        '音を短くする ... シングルQ記号で囲む
        Dim idx As Integer = tabChannel.SelectedIndex
        Dim R As RichTextBox = CType(tabChannel.SelectedTab.Controls("rtfMML" & idx.ToString("00")), RichTextBox)

        If R.SelectedText.Length = 0 Then Return

        Dim st As Integer
        st = R.SelectionStart
        Dim t As String = R.SelectedText
        Dim tt As String
        R.Text = R.Text.Remove(st, t.Length)

        ' The selection is wrapped so it plays with gate 4 and the current GateStep is restored
        ' after it, e.g. "CDE" with GateStep 8 becomes "Q4CDEQ8".
        tt = "Q4" & t & "Q" & Player.GateStep.ToString()
        R.Text = R.Text.Insert(st, tt)
        '選択領域末端にカーソル移動
        R.SelectionStart = st + tt.Length
        DispMML(R)
    End Sub

    Private Sub mnuEditStaccatissimo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditStaccatissimo.Click
        '音をもっと短くする ... シングルQ記号で囲む(ダブルQにする手もある)
        Dim idx As Integer = tabChannel.SelectedIndex
        Dim R As RichTextBox = CType(tabChannel.SelectedTab.Controls("rtfMML" & idx.ToString("00")), RichTextBox)

        If R.SelectedText.Length = 0 Then Return

        Dim st As Integer
        st = R.SelectionStart
        Dim t As String = R.SelectedText
        Dim tt As String
        R.Text = R.Text.Remove(st, t.Length)

        ' Same as staccato but with gate 2.
        tt = "Q2" & t & "Q" & Player.GateStep.ToString()
        R.Text = R.Text.Insert(st, tt)
        '選択領域末端にカーソル移動
        R.SelectionStart = st + tt.Length
        DispMML(R)
    End Sub

    Private Sub mnuEditTrillo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditTrillo.Click
        'トリル
        Ornament(Function(Notes, U, D) String.Concat(Enumerable.Repeat(Notes(0) & U, 4)))
    End Sub

    Private Sub mnuEditMordente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditMordente.Click
        'モルデント
        Ornament(Function(Notes, U, D) Notes(0) & D & Notes(0))
    End Sub

    Private Sub mnuEditPralltriller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditPralltriller.Click
        'プラルトリラー(前打音付きトリル)
        Ornament(Function(Notes, U, D) Notes(0) & U & Notes(0))
    End Sub

    Private Sub mnuEditGruppetto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditGruppetto.Click
        'グルッペット
        Ornament(Function(Notes, U, D) U & Notes(0) & D & Notes(0))
    End Sub


    Private Sub mnuEditArpeggio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditArpeggio.Click
        'アルペジオ
        Ornament(Function(Notes, U, D) String.Concat(Notes))
    End Sub

    Private Sub mnuEditGlissando_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditGlissando.Click
        'グリッサンド ... 最初の音から最後の音まで幹音で
        Ornament(Function(Notes, U, D) String.Concat(Semitones(Notes(0).Substring(0, 1), Notes.Last.Substring(0, 1)).Where(Function(N) N.Length = 1)))
    End Sub


    Private Sub mnuEditPortamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditPortamento.Click
        'ポルタメント ... 最初の音から最後の音まで半音ずつ
        Ornament(Function(Notes, U, D) String.Concat(Semitones(Notes(0), Notes.Last)))
    End Sub

    Private Sub mnuEditTremolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditTremolo.Click
        'トレモロ
        Ornament(Function(Notes, U, D) String.Concat(Enumerable.Repeat(Notes(0), 8)))
    End Sub

    ''' <summary>
    ''' Each handler passes a builder taking the notes, the natural note above and the natural note
    ''' below the first note; its result goes inside braces, followed by the original length.
    ''' </summary>
    Private Sub Ornament(ByVal Make As Func(Of String(), String, String, String))
        '選択した音を、その音長一つ分の連符 {…} に置き換える
        Dim idx As Integer = tabChannel.SelectedIndex
        Dim R As RichTextBox = CType(tabChannel.SelectedTab.Controls("rtfMML" & idx.ToString("00")), RichTextBox)

        ' The notes are everything before the first digit or dot, and the rest is the length. With
        ' no note selected nothing happens.
        Dim st As Integer = R.SelectionStart
        ' The selection is upper-cased before it is written back, so lower-case input returns in
        ' capitals. For "c+8.", Cut is 2, Notes is {"C+"} and the suffix is "8.", so a trill
        ' yields "{C+DC+DC+DC+D}8.".
        Dim t As String = R.SelectedText.ToUpper()
        Dim Cut As Integer = t.IndexOfAny("0123456789.".ToCharArray())
        If Cut < 0 Then Cut = t.Length
        Dim Notes() As String = System.Text.RegularExpressions.Regex.Matches(t.Substring(0, Cut), "[A-G][+#-]?") _
            .Cast(Of System.Text.RegularExpressions.Match).Select(Function(M) M.Value).ToArray()
        If Notes.Length = 0 Then Return

        ' 最初の音の一つ上と一つ下の幹音。オクターブを越えないよう、Bの上はB+、Cの下はC-と書く
        Dim Scale() As String = NoteCharSharp.Where(Function(N) N.Length = 1).ToArray()
        ' The regex only yields letters A to G, so i is found; C at 0 and B at 6 are the edges
        ' handled below.
        Dim i As Integer = Array.IndexOf(Scale, Notes(0).Substring(0, 1))
        Dim U As String = If(i = 6, "B+", Scale(i + 1))
        Dim D As String = If(i = 0, "C-", Scale(i - 1))

        ' Removing t.Length works because upper-casing these characters keeps the length of the
        ' selection.
        R.Text = R.Text.Remove(st, t.Length)
        Dim tt As String = "{" & Make(Notes, U, D) & "}" & t.Substring(Cut)
        R.Text = R.Text.Insert(st, tt)
        '選択領域末端にカーソル移動
        R.SelectionStart = st + tt.Length
        DispMML(R)
    End Sub

    Private Function Semitones(ByVal First As String, ByVal Last As String) As List(Of String)
        ' First から Last まで半音ずつ、上りも下りも NoteCharSharp の音名で
        Dim Names As New List(Of String)
        Dim a As Integer = Semitone(First)
        Dim b As Integer = Semitone(Last)
        ' The step direction follows the two pitch classes, so a run from B to C+ goes downward
        ' inside the octave rather than wrapping upward.
        For k As Integer = a To b Step If(b < a, -1, 1)
            Names.Add(NoteCharSharp(k))
        Next
        Return Names
    End Function

    Private Function Semitone(ByVal Note As String) As Integer
        ' "+" と "#" は半音上げ、"-" は半音下げ
        Return (Array.IndexOf(NoteCharSharp, Note.Substring(0, 1)) + If(Note.Length = 1, 0, If(Note.EndsWith("-"), -1, 1)) + 12) Mod 12
    End Function

    Private Sub DispMML(ByVal R As RichTextBox)
        Dim S As String
        Dim i As Integer, j As Integer

        S = R.Text

        ' Hiding the box while each character is selected and recoloured stops the selection moves
        ' from showing.
        R.Visible = False

        For i = 0 To S.Length - 1
            Select Case S.Substring(i, 1).ToUpper()
                Case "T", "O", "L", "V", "@", "K", "Q", ">", "<"
                    R.SelectionStart = i
                    R.SelectionLength = 1
                    R.SelectionColor = Color.Red
                ' This is a string range comparison on one character, so it matches the digits
                ' only.
                Case "0" To "9"
                    R.SelectionStart = i
                    R.SelectionLength = 1
                    R.SelectionColor = Color.Green
                Case "A" To "G", "R", "P", "#", "+", "-", ".", "^",
                    "{", "}", "!", "*", " "
                    R.SelectionStart = i
                    R.SelectionLength = 1
                    R.SelectionColor = Color.Black
                Case "[", "]" 'コメント
                    ' Searching from i means a lone "]" finds itself and colours one character; an
                    ' unclosed "[" colours to the end of the text.
                    j = S.IndexOf("]", i)
                    If j < 0 Then j = S.Length - 1
                    R.SelectionStart = i
                    R.SelectionLength = j - i + 1
                    R.SelectionColor = Color.Blue
                    ' Jumping to j makes Next continue after the comment, so its contents are not
                    ' classified again.
                    i = j
                Case Else
                    'その他の記号はとりあえず赤書き
                    R.SelectionStart = i
                    R.SelectionLength = 1
                    ' Any character not listed is flagged with white text on red.
                    R.SelectionBackColor = Color.Red
                    R.SelectionColor = Color.White
            End Select
            ' The caret is moved to the end after every character, so the box ends with the caret
            ' after the last character.
            R.SelectionStart = R.Text.Length
        Next i

        R.Visible = True

        Return
    End Sub

End Class
