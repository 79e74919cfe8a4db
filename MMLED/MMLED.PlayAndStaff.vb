' Handles the MML editor's input and playback controls across the sixteen rtfMML boxes, one per
' channel tab. Typed characters are filtered and coloured as they are entered. Clicks on chord
' labels, the two staves and the accidental buttons edit the text at the caret of the box on the
' selected tab, then call DispMML to redraw it. The key panel fills UsedKey and SharpMode, and
' every later staff click and accidental change reads them to shift and spell notes. PlayFlag
' gates those edits, and Player carries the chosen channels, the chord channels and the last
' written octave into playback.
Imports Squid

Partial Public Class MMLED
    Inherits System.Windows.Forms.Form

    '------------------------------
    ' MMLボックスの入力イベントの処理
    '------------------------------
    Private Sub rtfMML_KeyPress( _
        ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        rtfMML00.KeyPress, _
        rtfMML01.KeyPress, _
        rtfMML02.KeyPress, _
        rtfMML03.KeyPress, _
        rtfMML04.KeyPress, _
        rtfMML05.KeyPress, _
        rtfMML06.KeyPress, _
        rtfMML07.KeyPress, _
        rtfMML08.KeyPress, _
        rtfMML09.KeyPress, _
        rtfMML10.KeyPress, _
        rtfMML11.KeyPress, _
        rtfMML12.KeyPress, _
        rtfMML13.KeyPress, _
        rtfMML14.KeyPress, _
        rtfMML15.KeyPress

        Dim rtf As RichTextBox
        Dim s As String

        rtf = DirectCast(sender, RichTextBox)
        ' Only the copy used for the test is upper-cased, so lowercase letters pass the same
        ' checks while the character reaching the box stays as typed, because e.KeyChar is not
        ' changed.
        s = e.KeyChar.ToString.ToUpper

        ' Cases are tried in order, so each accepted character gets one colour: commands and
        ' octave shifts red, digits green, and notes, rests and symbols black. Setting
        ' SelectionColor before the character is inserted colours that character.
        Select Case s
            Case "T", "O", "L", "V", "@", "K", "Q", ">", "<"
                rtf.SelectionColor = Color.Red

            Case "0" To "9"
                rtf.SelectionColor = Color.Green

            Case "A" To "G", "R", "P", "#", "+", "-", ".", "{", "}", "!", "*", " ", "[", "]", "(", ")"
                rtf.SelectionColor = Color.Black

            Case Else
                ' Any other character is rejected, because Handled = True stops the box from
                ' inserting it.
                e.Handled = True
        End Select

    End Sub

    '------------------------------
    ' 演奏コントロールパネル・演奏ボタン・クリック
    '------------------------------
    Private Sub btnPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay.Click

        Dim chkChannel As CheckBox
        ' Checked channels are packed from slot 0 upward, and cnt counts them, so only Channel(0)
        ' to Channel(cnt - 1) carry data.
        Dim Channel(15) As MML.MmlSet
        Dim cnt As Integer = 0
        Dim chordCh As Integer = 0

        ' For example, with boxes 02 and 05 checked, Channel(0) gets channel 2 and Channel(1) gets
        ' channel 5, and cnt ends at 2. The text is read from the box on tab i, so tab order must
        ' match channel numbers.
        For i As Integer = 0 To 15
            chkChannel = DirectCast(grpNote.Controls("chkChannel" & i.ToString("00")), CheckBox)
            If chkChannel.Checked = True Then
                Channel(cnt).Channel = i
                Channel(cnt).MML = tabChannel.TabPages(i).Controls("rtfMML" & i.ToString("00")).Text
                cnt += 1
            End If
        Next 'i

        ' Checked chord boxes go in ascending order to ChordChannel1 through ChordChannel5, and
        ' chordCh counts how many have been assigned.
        For i As Integer = 0 To 15
            chkChannel = DirectCast(grpChord.Controls("chkChord" & i.ToString("00")), CheckBox)
            If chkChannel.Checked = True Then
                Select Case chordCh
                    Case 0
                        Player.ChordChannel1 = i
                    Case 1
                        Player.ChordChannel2 = i
                    Case 2
                        Player.ChordChannel3 = i
                    Case 3
                        Player.ChordChannel4 = i
                    Case 4
                        Player.ChordChannel5 = i
                    Case Else
                        ' A sixth checked box ends the click before anything plays, but the slots
                        ' already assigned above keep their new values.
                        MessageBox.Show("和音チャンネルが多過ぎます！", "指定エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                End Select
                chordCh += 1
            End If
        Next 'i

        ' Player.Play receives an array of exactly cnt entries, so the unused tail of Channel is
        ' never passed. With no channel checked, cnt is 0, no case matches and nothing plays.
        Select Case cnt
            Case 1
                Player.Play( _
                    New MML.MmlSet() {Channel(0)})

            Case 2
                Player.Play( _
                    New MML.MmlSet() {Channel(0), _
                                      Channel(1)})

            Case 3
                Player.Play( _
                    New MML.MmlSet() {Channel(0), _
                                      Channel(1), _
                                      Channel(2)})

            Case 4
                Player.Play( _
                    New MML.MmlSet() {Channel(0), _
                                      Channel(1), _
                                      Channel(2), _
                                      Channel(3)})

            Case 5
                Player.Play( _
                    New MML.MmlSet() {Channel(0), _
                                      Channel(1), _
                                      Channel(2), _
                                      Channel(3), _
                                      Channel(4)})

            Case 6
                Player.Play( _
                    New MML.MmlSet() {Channel(0), _
                                      Channel(1), _
                                      Channel(2), _
                                      Channel(3), _
                                      Channel(4), _
                                      Channel(5)})

            Case 7
                Player.Play( _
                    New MML.MmlSet() {Channel(0), _
                                      Channel(1), _
                                      Channel(2), _
                                      Channel(3), _
                                      Channel(4), _
                                      Channel(5), _
                                      Channel(6)})

            Case 8
                Player.Play( _
                    New MML.MmlSet() {Channel(0), _
                                      Channel(1), _
                                      Channel(2), _
                                      Channel(3), _
                                      Channel(4), _
                                      Channel(5), _
                                      Channel(6), _
                                      Channel(7)})

            Case 9
                Player.Play( _
                    New MML.MmlSet() {Channel(0), _
                                      Channel(1), _
                                      Channel(2), _
                                      Channel(3), _
                                      Channel(4), _
                                      Channel(5), _
                                      Channel(6), _
                                      Channel(7), _
                                      Channel(8)})

            Case 10
                Player.Play( _
                    New MML.MmlSet() {Channel(0), _
                                      Channel(1), _
                                      Channel(2), _
                                      Channel(3), _
                                      Channel(4), _
                                      Channel(5), _
                                      Channel(6), _
                                      Channel(7), _
                                      Channel(8), _
                                      Channel(9)})

            Case 11
                Player.Play( _
                    New MML.MmlSet() {Channel(0), _
                                      Channel(1), _
                                      Channel(2), _
                                      Channel(3), _
                                      Channel(4), _
                                      Channel(5), _
                                      Channel(6), _
                                      Channel(7), _
                                      Channel(8), _
                                      Channel(9), _
                                      Channel(10)})

            Case 12
                Player.Play( _
                    New MML.MmlSet() {Channel(0), _
                                      Channel(1), _
                                      Channel(2), _
                                      Channel(3), _
                                      Channel(4), _
                                      Channel(5), _
                                      Channel(6), _
                                      Channel(7), _
                                      Channel(8), _
                                      Channel(9), _
                                      Channel(10), _
                                      Channel(11)})

            Case 13
                Player.Play( _
                    New MML.MmlSet() {Channel(0), _
                                      Channel(1), _
                                      Channel(2), _
                                      Channel(3), _
                                      Channel(4), _
                                      Channel(5), _
                                      Channel(6), _
                                      Channel(7), _
                                      Channel(8), _
                                      Channel(9), _
                                      Channel(10), _
                                      Channel(11), _
                                      Channel(12)})

            Case 14
                Player.Play( _
                    New MML.MmlSet() {Channel(0), _
                                      Channel(1), _
                                      Channel(2), _
                                      Channel(3), _
                                      Channel(4), _
                                      Channel(5), _
                                      Channel(6), _
                                      Channel(7), _
                                      Channel(8), _
                                      Channel(9), _
                                      Channel(10), _
                                      Channel(11), _
                                      Channel(12), _
                                      Channel(13)})

            Case 15
                Player.Play( _
                    New MML.MmlSet() {Channel(0), _
                                      Channel(1), _
                                      Channel(2), _
                                      Channel(3), _
                                      Channel(4), _
                                      Channel(5), _
                                      Channel(6), _
                                      Channel(7), _
                                      Channel(8), _
                                      Channel(9), _
                                      Channel(10), _
                                      Channel(11), _
                                      Channel(12), _
                                      Channel(13), _
                                      Channel(14)})

            Case 16
                Player.Play( _
                    New MML.MmlSet() {Channel(0), _
                                      Channel(1), _
                                      Channel(2), _
                                      Channel(3), _
                                      Channel(4), _
                                      Channel(5), _
                                      Channel(6), _
                                      Channel(7), _
                                      Channel(8), _
                                      Channel(9), _
                                      Channel(10), _
                                      Channel(11), _
                                      Channel(12), _
                                      Channel(13), _
                                      Channel(14), _
                                      Channel(15)})

        End Select

        ' PlayFlag is cleared whether or not playback started.
        PlayFlag = False

    End Sub

    '------------------------------
    ' 演奏コントロールパネル・演奏停止ボタン・クリック
    '------------------------------
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click

        ' A False result from StopAll is shown as an error, and PlayFlag is cleared in either
        ' case.
        If Player.StopAll() = False Then
            MessageBox.Show("例外が発生しました！", "例外", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        PlayFlag = False

    End Sub

    '--------------------------------------------------
    ' 和音_クラス ボタン クリック
    '--------------------------------------------------
    Private Sub ChordLabel_Click( _
        ByVal sender As Object, ByVal e As System.EventArgs)

        Dim lblChord As Label
        Dim ch As Integer
        Dim rtf As RichTextBox
        Dim cp As Integer

        lblChord = DirectCast(sender, Label)
        ch = tabChannel.SelectedIndex
        ' The target is the rtfMML box whose two-digit number equals the selected tab index, the
        ' same lookup used by the staff and accidental handlers.
        rtf = DirectCast(tabChannel.SelectedTab.Controls("rtfMML" & ch.ToString("00")), RichTextBox)

        ' Text is inserted only while PlayFlag is False.
        If PlayFlag = False Then
            cp = rtf.SelectionStart
            ' The label text is wrapped in brackets and inserted at the caret, and any selected
            ' text is left in place rather than replaced.
            rtf.Text = rtf.Text.Insert(cp, "[" & lblChord.Text & "]")
            DispMML(rtf)
            ' Assigning Text and DispMML move the caret, so it is put back after the closing
            ' bracket: the label text plus two brackets. For example, "CEG" inserted at 5 leaves
            ' the caret at 10.
            rtf.SelectionStart = cp + lblChord.Text.Length + 2
        End If

    End Sub

    '--------------------------------------------------
    ' 和音_クラス ボタン マウス進入
    '--------------------------------------------------
    Private Sub ChordLabel_MouseEnter( _
        ByVal sender As Object, ByVal e As System.EventArgs)

        Dim lblChord As Label

        lblChord = DirectCast(sender, Label)
        ' Hovering turns the label red.
        lblChord.BackColor = Color.Red

    End Sub

    '--------------------------------------------------
    ' 和音_クラス ボタン マウス退出
    '--------------------------------------------------
    Private Sub ChordLabel_MouseLeave( _
        ByVal sender As Object, ByVal e As System.EventArgs)

        Dim lblChord As Label

        lblChord = DirectCast(sender, Label)
        ' Leaving restores dark grey (60, 60, 60), so only the label under the pointer shows red.
        lblChord.BackColor = Color.FromArgb(60, 60, 60)

    End Sub

    '--------------------------------------------------
    ' キー選択ボタンのクリック（キーボードパネルを表示）
    '--------------------------------------------------
    Private Sub btnKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeys.Click

        ' The panel is centred using the form's outer Width and Height, and the Double from / is
        ' rounded on assignment. For example, a form width of 800 and a panel width of 704 give
        ' Left 48.
        pnlKeys.Left = (Me.Width - pnlKeys.Width) / 2
        pnlKeys.Top = (Me.Height - pnlKeys.Height) / 2
        pnlKeys.Visible = True

    End Sub

    '--------------------------------------------------
    ' キーボード上での、ボタンが押された瞬間のイベント処理
    '--------------------------------------------------
    Private Sub picKeys_MouseDown( _
        ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) Handles picKeys.MouseDown

        Dim x, y, i As Integer

        x = e.X
        y = e.Y

        ' キーボードの範囲にクリックしたかどうか
        If y > 9 And y < 230 And x < 704 Then
            ' クリックされた要素座標に変換
            x \= 88
            ' The picture is a grid of cells 88 pixels wide and 110 high starting at y = 10, so
            ' the test above admits 8 columns (x 0 to 703) and 2 rows (y 10 to 229). For example,
            ' a click at (200, 130) gives column 2 and row (130 - 10) \ 110 = 1.
            y = (y - 10) \ 110

            ' シャープ/フラットのいずれを利用するか切り替え
            If y = 0 Then
                ' Row 0 selects sharp spellings and row 1 flat spellings, and SharpMode later
                ' decides whether NoteCharSharp or NoteCharFlat is used for staff input and
                ' accidentals.
                SharpMode = True
            Else
                SharpMode = False
            End If

            ' 選択されたキーの12音の割り振りを取り出してUsedKeyを更新
            For i = 0 To 11
                ' UsedKey(i) is the shift added to pitch class i when a note is placed on a staff.
                ' It is replaced in full on every pick, including picks in column 0.
                UsedKey(i) = KeyList(y, x, i)
            Next 'i

            ' For column 0 the preview is neither cleared nor redrawn, so picUsedKey keeps its
            ' previous picture.
            If x > 0 Then
                ' 使用するキーを表示
                x = x * 88 + 1
                ' The cell is turned back into pixels one inside its border, so for column 2, row
                ' 1 the 87 x 92 source rectangle starts at (177, 121).
                y = y * 110 + 10 + 1
                ' Clearing to transparent first ensures no part of the previous key's image
                ' remains under the new one.
                UsedKeyG.Clear(Color.Transparent)
                UsedKeyG.DrawImage( _
                    picKeys.Image, _
                    0, _
                    0, _
                    New Rectangle(x, y, 87, 92), _
                    GraphicsUnit.Pixel)
                picUsedKey.Refresh()
            End If
        End If

        ' パネルを非表示に
        pnlKeys.Visible = False

    End Sub

    '--------------------------------------------------
    ' キーボードのキャンセルボタンを押したときのイベントの処理
    '--------------------------------------------------
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        pnlKeys.Visible = False
    End Sub

    '--------------------------------------------------
    ' 入力パネル上での、ボタンが離れた瞬間のイベント処理
    '--------------------------------------------------
    Private Sub pnlInput_MouseUp( _
        ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlInput.MouseUp

        Dim NoteNo As Integer
        Dim Octave As Integer
        Dim rtf As RichTextBox
        Dim Temp As String

        Dim x, y As Integer

        x = e.X
        y = e.Y
        ' Temp collects the optional octave command followed by the note name.
        Temp = ""

        ' クリック位置を段の番号に変換
        y = (y \ 17) * 2 - CInt((y Mod 17) > 7)

        ' Each 17-pixel band is split into two rows: its top 8 pixels give even row 2k and the
        ' other 9 give odd row 2k + 1, because CInt(True) is -1 and subtracting it adds 1. For
        ' example, y = 42 gives 42 \ 17 = 2, doubled to 4, and 42 Mod 17 = 8 > 7 adds 1, so row 5.
        Select Case x
            ' x from 176 to 264 picks the first staff and any x above 462 the second, and each has
            ' its own pitch table.
            Case 176 To 264
                ' 段ごとの音程
                Dim NoteTable1() As Integer = {2, 0, 11, 9, 7, 5, 4, 2, 0, 11, 9, 7, 5, 4, 2, 0, 11, 9, 7}

                ' Each entry is a pitch class in semitones above C, one scale step lower per row:
                ' row 0 is 2 (D), row 2 is 11 (B) and row 8 is 0 (C). The value is then shifted by
                ' UsedKey for the chosen key.
                NoteNo = NoteTable1(y)

                ' 使用するキーに合わせて音程をずらす
                NoteNo += UsedKey(NoteNo)

                ' 段ごとのオクターブ
                Select Case y
                    ' The octave number drops at each C row, so rows 0 and 1 (D, C) are octave 6
                    ' and rows 2 to 8 (B down to C) are octave 5. For example, row 5 is F in
                    ' octave 5.
                    Case 0, 1
                        Octave = 6
                    Case 2 To 8
                        Octave = 5
                    Case 9 To 15
                        Octave = 4
                    Case Else
                        Octave = 3
                End Select

            Case Is > 462
                ' 段ごとの音程
                Dim NoteTable2() As Integer = {5, 4, 2, 0, 11, 9, 7, 5, 4, 2, 0, 11, 9, 7, 5, 4, 2, 0, 11}

                ' The second staff's table starts one row lower in pitch at F, following the same
                ' descending scale.
                NoteNo = NoteTable2(y)

                ' 使用するキーに合わせて音程をずらす
                NoteNo += UsedKey(NoteNo)

                ' 段ごとのオクターブ
                Select Case y
                    ' Rows 0 to 3 (F down to C) are octave 4, rows 4 to 10 octave 3, rows 11 to 17
                    ' octave 2, and row 18 (B) octave 1.
                    Case 0 To 3
                        Octave = 4
                    Case 4 To 10
                        Octave = 3
                    Case 11 To 17
                        Octave = 2
                    Case Else
                        Octave = 1
                End Select

            Case Else
                ' Outside both staves there is no note to write.
                Exit Sub
        End Select

        ' オクターブが変わるときはオクターブ指定を付ける
        If Octave <> Player.Octave Then
            ' A move of one octave writes a relative > or <, and a larger jump writes an absolute
            ' O command. For example, from octave 4 a note in octave 5 gets > and one in octave 6
            ' gets O6.
            If Math.Abs(Octave - Player.Octave) > 1 Then
                Temp = "O" & Octave.ToString
            Else
                If Octave > Player.Octave Then
                    Temp = ">"
                Else
                    Temp = "<"
                End If
            End If
            ' Player.Octave records the octave just written, so the next click is compared against
            ' it rather than against the text.
            Player.Octave = Octave
            ' PlayFlag is True only while barOctave is moved to match, so code that checks it
            ' during that change sees it raised. It is False again before the insert test below.
            PlayFlag = True
            barOctave.Value = Player.Octave
            PlayFlag = False
        End If

        If SharpMode = True Then
            ' The note name uses the sharp or flat spelling chosen by the row picked in the key
            ' panel.
            Temp &= NoteCharSharp(NoteNo)
        Else
            Temp &= NoteCharFlat(NoteNo)
        End If

        Dim ch As Integer
        ch = tabChannel.SelectedIndex
        rtf = DirectCast(tabChannel.SelectedTab.Controls("rtfMML" & ch.ToString("00")), RichTextBox)

        ' This test always passes after an octave change, because the block above leaves PlayFlag
        ' False.
        If PlayFlag = False Then
            Dim cp As Integer = rtf.SelectionStart
            ' The text is inserted at the caret, and any selected text stays in place.
            rtf.Text = rtf.Text.Insert(cp, Temp)
            DispMML(rtf)
            ' DispMML leaves the caret at the end, so it is put back after the new note.
            rtf.SelectionStart = cp + Temp.Length
        End If

    End Sub

    '----------------------------
    ' シャープボタン処理
    '----------------------------
    Private Sub btnSharp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSharp.Click
        Decolation(1)
    End Sub

    '----------------------------
    ' フラットボタン処理
    '----------------------------
    Private Sub btnFlat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFlat.Click
        Decolation(-1)
    End Sub

    '----------------------------
    ' ダブルシャープボタン処理
    '----------------------------
    Private Sub btnDoubleSharp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDoubleSharp.Click
        Decolation(2)
    End Sub

    '----------------------------
    ' ダブルフラットボタン処理
    '----------------------------
    Private Sub btnDoubleFlat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDoubleFlat.Click
        Decolation(-2)
    End Sub

    '----------------------------
    ' 記号属性（リセット）ボタン処理
    '----------------------------
    Private Sub btnNatural_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNatural.Click

        Dim ch As Integer
        Dim rtf As RichTextBox
        Dim cp As Integer
        Dim st As String

        ch = tabChannel.SelectedIndex
        rtf = DirectCast(tabChannel.SelectedTab.Controls("rtfMML" & ch.ToString("00")), RichTextBox)

        ' 操作するキャレット位置には直前の文字がある前提として動作
        cp = rtf.SelectionStart - 1
        ' With an empty box or the caret at position 0, cp is -1 and nothing happens.
        If 0 <= cp Then

            ' カーソルの一つ手前の文字を取り出す（上位下位の区別なし）
            st = rtf.Text.Substring(cp, 1).ToUpper

            ' カーソルの一つ手前の装飾記号を削除
            If "#+-".Contains(st) Then
                ' Only the sign is removed, whatever precedes it, and the letter is left as
                ' written, so F# becomes F.
                rtf.Text = rtf.Text.Remove(cp, 1)

                ' 全体の編集内容を再表示
                DispMML(rtf)
                ' The caret returns to where the removed sign was.
                rtf.SelectionStart = cp
            End If
        End If

    End Sub

    '----------------------------
    ' 装飾処理
    '----------------------------
    Private Sub Decolation(ByVal V As Integer)

        ' V is the requested shift in semitones: 1 and -1 come from the sharp and flat buttons,
        ' and 2 and -2 from the double buttons.
        Dim ch As Integer
        Dim rtf As RichTextBox
        Dim cp As Integer
        Dim st As String

        ' increment holds the shift of any sign already present, and Offset is how many characters
        ' are replaced: 1 for a bare letter, or 2 for a letter plus its sign.
        Dim increment As Integer
        Dim Offset As Integer

        ch = tabChannel.SelectedIndex
        rtf = DirectCast(tabChannel.SelectedTab.Controls("rtfMML" & ch.ToString("00")), RichTextBox)

        ' 操作するキャレット位置には直前の文字がある前提として動作
        cp = rtf.SelectionStart - 1
        increment = 0
        Offset = 1

        If 0 <= cp Then

            ' カーソルの一つ手前の文字を取り出す（上位下位の区別なし）
            st = rtf.Text.Substring(cp, 1).ToUpper

            ' 音程に装飾記号が掛かっているときの処理
            If "#+-".Contains(st) Then
                Select Case st
                    Case "#", "+"
                        ' # and + both count as a raise of one semitone, and - counts as a
                        ' lowering.
                        increment = 1
                    Case Else
                        ' "-"
                        increment = -1
                End Select

                ' 音程文字と装飾記号の処理
                cp -= 1
                ' A sign at the very start of the text has no letter before it, so nothing
                ' changes.
                If cp < 0 Then Exit Sub
                st = rtf.Text.Substring(cp, 1).ToUpper
                Offset = 2
            End If

            ' カーソルの一つ手前の文字は音程文字か？
            Select Case st
                ' Characters other than A to G fall through unchanged, including a sign that
                ' follows another sign. For example, a letter at index 2 followed by # with V = -1
                ' gives 2 + 1 - 1 = 2, so a flat applied to a sharpened note lands on the bare
                ' letter's index.
                Case "A" To "G"
                    ' シフト＋装飾
                    ch = Array.IndexOf(NoteCharSharp, st) + increment + V
                    ' Wraps ch around into 0 to 11 so it can index the 12-entry name tables: B
                    ' raised twice is C+ and C lowered twice is B-.
                    If ch < 0 Then ch += 12
                    ' When the letter is found, ch lies between -3 and 14 (index 0 to 11,
                    ' increment -1 to 1, V -2 to 2), so a single add or subtract of 12 brings it
                    ' into range.
                    If 11 < ch Then ch -= 12

                    ' The result is spelled from the table chosen by SharpMode, whatever sign was
                    ' there before.
                    If SharpMode Then
                        st = NoteCharSharp(ch)
                    Else
                        st = NoteCharFlat(ch)
                    End If

                    ' 古いものを消して、新しい音程文字を入れる
                    rtf.Text = rtf.Text.Remove(cp, Offset)
                    rtf.Text = rtf.Text.Insert(cp, st)

                    ' 全体の編集内容を再表示
                    DispMML(rtf)
                    ' DispMML leaves the caret at the end, so it is put back after the new note.
                    rtf.SelectionStart = cp + st.Length

            End Select
        End If

    End Sub

End Class
