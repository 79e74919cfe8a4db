Partial Public Class MMLED
    Inherits System.Windows.Forms.Form

    '--------------------------------------------------
    ' フォーム起動（演奏オブジェクトと各表の準備）
    '--------------------------------------------------
    Private Sub MMLED_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        ' Without a MIDI device there is nothing to play on, so the editor does not open.
        Try
            Player = New Squid.MML
        Catch ex As Squid.MML_Exception
            MessageBox.Show(ex.Message, "MIDIエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Exit Sub keeps the setup below from running once the form is closing, since the
            ' final mnuFileNew call needs Player.
            Me.Close()
            Exit Sub
        End Try

        ' 音色名：列挙の並びがそのまま音色番号なので、項目の位置が "@" の番号になる
        Tone = [Enum].GetNames(GetType(Squid.MML.ToneConst))
        cboTone.Items.AddRange(Tone)

        ' 音名
        NoteCharSharp = New String() {"C", "C+", "D", "D+", "E", "F", "F+", "G", "G+", "A", "A+", "B"}
        ' Each index names the same semitone as in NoteCharSharp; pnlInput_MouseUp and Decolation
        ' pick one table by SharpMode.
        NoteCharFlat = New String() {"C", "D-", "D", "E-", "E", "F", "G-", "G", "A-", "A", "B-", "B"}

        ' 鍵盤：O3 から O7 まで、白鍵35枚(幅30)と黒鍵25枚。黒鍵は白鍵に重なるので先に並べ、
        ' picKeyboard_MouseUp が最初に見つけた方を取るようにする
        ReDim Pos(KEY_NUM - 1)
        ReDim ToneNo(KEY_NUM - 1)
        Dim White As Integer = 0
        Dim Black As Integer = 0
        ' Keys 36 to 95: black keys fill indices 0 to 24 and white keys 25 to 59.
        For Key As Integer = 3 * 12 To 7 * 12 + 11
            If NoteCharSharp(Key Mod 12).Length = 2 Then
                ' A black key straddles the previous white key's right edge; for example, C+ at
                ' key 37 has White = 1 and spans x 20 to 40.
                Pos(Black) = New Rectangle(White * 30 - 10, 0, 20, 110)
                ' Stored as hex; for example, key 36 is "24", which picKeyboard_MouseUp decodes
                ' with base 16.
                ToneNo(Black) = Key.ToString("X")
                Black += 1
            Else
                Pos(25 + White) = New Rectangle(White * 30, 0, 30, 180)
                ToneNo(25 + White) = Key.ToString("X")
                White += 1
            End If
        Next

        ' 調号：行0はシャープ、行1はフラット、列nは記号n個の調。シャープは F C G D A E B、
        ' フラットはその逆順に付く。ずらした音が 0～11 に収まるよう、Bの上はC、Cの下はBになる
        Dim Order() As Integer = {5, 0, 7, 2, 9, 4, 11}
        ReDim KeyList(1, 7, 11)
        For Column As Integer = 1 To 7
            For i As Integer = 0 To Column - 1
                ' Each entry is the offset that moves a semitone to its raised neighbour. For
                ' example, B gives 0 - 11 = -11, so it lands on C. Column 0 stays all zero.
                KeyList(0, Column, Order(i)) = (Order(i) + 1) Mod 12 - Order(i)
                ' Flats read Order from the end, so the first flat is B: (11 + 11) Mod 12 - 11 =
                ' -1.
                KeyList(1, Column, Order(6 - i)) = (Order(6 - i) + 11) Mod 12 - Order(6 - i)
            Next
        Next
        ' 初期はハ長調
        UsedKey = New Integer(11) {}

        ' 使用中の調の表示先
        picUsedKey.Image = New Bitmap(picUsedKey.Width, picUsedKey.Height)
        ' picKeys_MouseDown clears this bitmap and draws the chosen key into it through UsedKeyG.
        UsedKeyG = Graphics.FromImage(picUsedKey.Image)

        ' 和音ラベル：根音をシャープで書いた時の頭文字のタブに、根音ごとに1行15個
        ReDim lblChord(Squid.MML.ChordName.Length - 1)
        For i As Integer = 0 To lblChord.Length - 1
            ' C and C+ share the C tab, so n counts the labels already there and the second root
            ' starts on the next row.
            Dim Page As TabPage = tabChord.TabPages("tab" & NoteCharSharp(i \ 15).Substring(0, 1))
            Dim n As Integer = Page.Controls.Count
            lblChord(i) = New Label
            lblChord(i).Text = Squid.MML.ChordName(i)
            lblChord(i).TextAlign = ContentAlignment.MiddleCenter
            ' For example, n = 16 places the label at (74, 44).
            lblChord(i).SetBounds(6 + (n Mod 15) * 68, 8 + (n \ 15) * 36, 64, 30)
            lblChord(i).ForeColor = Color.White
            lblChord(i).BackColor = Color.FromArgb(60, 60, 60)
            AddHandler lblChord(i).Click, AddressOf ChordLabel_Click
            AddHandler lblChord(i).MouseEnter, AddressOf ChordLabel_MouseEnter
            AddHandler lblChord(i).MouseLeave, AddressOf ChordLabel_MouseLeave
            Page.Controls.Add(lblChord(i))
        Next

        ' 演奏オブジェクトを画面の設定に合わせ、Ch 1 にヘッダを書く
        mnuFileNew.PerformClick()

    End Sub

End Class
