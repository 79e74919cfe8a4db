' Event handlers for the MML editor form. Each control action updates settings on the shared
' Player and, unless PlayFlag is True, inserts the matching MML command at the caret of the
' RichTextBox on the selected channel tab, then passes that box to DispMML. The box is found by
' the name "rtfMML" plus the two-digit tab index, so tab 3 uses "rtfMML03". The keyboard handler
' also plays a one-note preview through Player before writing.
Imports System.ComponentModel

Partial Public Class MMLED
    Inherits System.Windows.Forms.Form

    'フォーム終了
    Private Sub MMLED_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Player = Nothing
    End Sub
    '新規作成
    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNew.Click
        ' Delegates to the menu item, so the toolbar button and the menu share one code path.
        mnuFileNew.PerformClick()
    End Sub
    '五線⇔キーボード⇔コード
    Private Sub btnChange_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnChange.Click
        ' Cycles three views: keyboard, then chord tab, then five-line staff, then back to
        ' keyboard. The last branch does not touch tabChord because the second step has already
        ' hidden it.
        If Me.picKeyboard.Visible = True Then
            Me.picKeyboard.Visible = False
            Me.tabChord.Visible = True
        ElseIf Me.tabChord.Visible = True Then
            Me.tabChord.Visible = False
            Me.pnlFiveLines.Visible = True
        Else
            Me.picKeyboard.Visible = True
            Me.pnlFiveLines.Visible = False
        End If
    End Sub
    'テンポ
    Private Sub txtTempo_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtTempo.Validating
        Dim Tempo As Integer
        ' Non-integer text and values outside 60 to 240 inclusive show an error and return focus
        ' to the box, so Player.Tempo is left unchanged. For example, 59 is rejected and 240 is
        ' accepted.
        If Integer.TryParse(Me.txtTempo.Text, Tempo) = False Then
            MessageBox.Show("テンポは整数で指定して下さい！", "ＭＭＬエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTempo.Focus()
        ElseIf Tempo < 60 Or Tempo > 240 Then
            MessageBox.Show("テンポは 60 ～ 240 で指定して下さい！", "ＭＭＬエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTempo.Focus()
        Else
            Player.Tempo = Tempo
            Dim TabNo As Integer = Me.tabChannel.SelectedIndex
            Dim MMLRctBx As RichTextBox = CType(Me.tabChannel.SelectedTab.Controls("rtfMML" & TabNo.ToString("00")), RichTextBox)
            If PlayFlag = False Then
                ' SelectionStart is read before Text is replaced, so the command lands at the
                ' caret. For example, "T120" is inserted if the box holds 120.
                MMLRctBx.Text = MMLRctBx.Text.Insert(MMLRctBx.SelectionStart, "T" & Me.txtTempo.Text)
                Call DispMML(MMLRctBx)
            End If
        End If
    End Sub
    '音色選択
    Private Sub cboTone_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboTone.SelectedIndexChanged
        ' No selection falls back to Accordion. The combo index is cast straight to ToneConst, so
        ' the item order must match the enum order.
        If Me.cboTone.SelectedIndex < 0 Then
            Player.Tone = Squid.MML.ToneConst.Accordion
            Me.cboTone.SelectedIndex = Squid.MML.ToneConst.Accordion
        Else
            Player.Tone = CType(Me.cboTone.SelectedIndex, Squid.MML.ToneConst)
        End If
        ' The label text is the index used in the "@" command, so index 5 writes "@5".
        Me.lblTone.Text = Me.cboTone.SelectedIndex.ToString
        Dim TabNo As Integer = Me.tabChannel.SelectedIndex
        Dim MMLRctBx As RichTextBox = CType(Me.tabChannel.SelectedTab.Controls("rtfMML" & TabNo.ToString("00")), RichTextBox)
        If PlayFlag = False Then
            MMLRctBx.Text = MMLRctBx.Text.Insert(MMLRctBx.SelectionStart, "@" & Me.lblTone.Text)
            Call DispMML(MMLRctBx)
        End If
    End Sub
    '鍵盤
    Private Sub picKeyboard_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picKeyboard.MouseUp
        ' Hit-tests the click against the key rectangles in Pos and takes the first match. If no
        ' rectangle contains the point, KeyNo stays 0 and the click acts like key 0.
        Dim C As New Point(e.X, e.Y)
        Dim KeyNo As Integer = 0
        For LoopCnt As Integer = 0 To KEY_NUM - 1
            If Me.Pos(LoopCnt).Contains(C) Then
                KeyNo = LoopCnt
                Exit For
            End If
        Next
        ' ToneNo entries are hex strings. Below, the parsed number mod 12 picks the note name and
        ' the integer quotient by 12 is the octave. For example, "3C" gives 60, so note index 0 in
        ' octave 5.
        KeyNo = Convert.ToInt32(Me.ToneNo(KeyNo), 16)
        Dim Onpu As String = NoteCharSharp(KeyNo Mod 12)
        Dim Octave As String = ""
        KeyNo \= 12
        ' A change of one octave is written relatively as ">" or "<", and a larger jump
        ' absolutely. For example, with Player.Octave 4, octave 5 gives ">" and octave 6 gives
        ' "O6".
        If KeyNo <> Player.Octave Then
            If Math.Abs(KeyNo - Player.Octave) > 1 Then
                Octave = "O" & KeyNo.ToString
            ElseIf KeyNo > Player.Octave Then
                Octave = ">"
            Else
                Octave = "<"
            End If
            Player.Octave = KeyNo
            ' PlayFlag is held True only while barOctave is moved to follow the key. It is then
            ' set False whatever its earlier value.
            PlayFlag = True
            Me.barOctave.Value = Player.Octave
            PlayFlag = False
        End If
        Octave &= Onpu
        ' The preview states tempo, volume, octave, gate and length explicitly, so the played note
        ' does not depend on earlier player state. It uses Onpu alone because "O" is already
        ' included.
        Dim Write As String = "T" & Player.Tempo.ToString & "@V" & Player.Volume.ToString & "O" & Player.Octave.ToString & "Q" & Player.GateStep.ToString & "L" & Player.Duration.ToString & Onpu
        Player.Play(Write)
        Dim TabNo As Integer = Me.tabChannel.SelectedIndex
        Dim MMLRctBx As RichTextBox = CType(Me.tabChannel.SelectedTab.Controls("rtfMML" & TabNo.ToString("00")), RichTextBox)
        If PlayFlag = False Then
            ' The inserted text is the octave change, if any, followed by the note.
            MMLRctBx.Text = MMLRctBx.Text.Insert(MMLRctBx.SelectionStart, Octave)
            Call DispMML(MMLRctBx)
        End If
    End Sub
    '拍選択
    Private Sub radNote_Click(ByVal sender As Object, ByVal e As EventArgs) Handles radNote64.Click, radNote32.Click, radNote01.Click, radNote16.Click, radNote02.Click, radNote08.Click, radNote04.Click
        Dim R As RadioButton = CType(sender, RadioButton)
        ' "radNote" is seven characters, so the suffix is the length, such as "16" or "04".
        ' Removing every "0" turns "04" into "4". This relies on no handled name containing a zero
        ' other than the leading one.
        Dim StrVal As String = R.Name.Substring(7).Replace("0", "")
        Dim IntVal As Integer = Integer.Parse(StrVal)
        Dim TabNo As Integer = Me.tabChannel.SelectedIndex
        Dim MMLRctBx As RichTextBox = CType(Me.tabChannel.SelectedTab.Controls("rtfMML" & TabNo.ToString("00")), RichTextBox)
        If PlayFlag = False Then
            MMLRctBx.Text = MMLRctBx.Text.Insert(MMLRctBx.SelectionStart, "L" & StrVal)
            Call DispMML(MMLRctBx)
            ' Duration changes only when text is written. btnRest_Click compares against it to
            ' decide whether a rest needs an explicit length.
            Player.Duration = IntVal
        End If
    End Sub
    '音符
    Private Sub btnNote_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNote01.Click, btnNote02.Click, btnNote04.Click, btnNote08.Click, btnNote16.Click, btnNote32.Click, btnNote64.Click
        Dim Btn As Button = CType(sender, Button)
        ' The suffix minus zeros is inserted as is, for example "8" from btnNote08. It becomes a
        ' length digit after whatever precedes the caret.
        Dim StrVal As String = Btn.Name.Substring(7).Replace("0", "")
        Dim TabNo As Integer = Me.tabChannel.SelectedIndex
        Dim MMLRctBx As RichTextBox = CType(Me.tabChannel.SelectedTab.Controls("rtfMML" & TabNo.ToString("00")), RichTextBox)
        If PlayFlag = False Then
            MMLRctBx.Text = MMLRctBx.Text.Insert(MMLRctBx.SelectionStart, StrVal)
            Call DispMML(MMLRctBx)
        End If
    End Sub
    '休符
    Private Sub btnRest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRest08.Click, btnRest16.Click, btnRest32.Click, btnRest04.Click, btnRest01.Click, btnRest02.Click
        Dim Btn As Button = CType(sender, Button)
        Dim StrVal As String = Btn.Name.Substring(7).Replace("0", "")
        Dim IntVal As Integer = Integer.Parse(StrVal)
        Dim TabNo As Integer = Me.tabChannel.SelectedIndex
        Dim MMLRctBx As RichTextBox = CType(Me.tabChannel.SelectedTab.Controls("rtfMML" & TabNo.ToString("00")), RichTextBox)
        If PlayFlag = False Then
            ' A rest equal to the current default length needs no number. For example, with
            ' Duration 4, btnRest04 writes "R" and btnRest08 writes "R8".
            If IntVal <> Player.Duration Then
                MMLRctBx.Text = MMLRctBx.Text.Insert(MMLRctBx.SelectionStart, "R" & StrVal)
            Else
                MMLRctBx.Text = MMLRctBx.Text.Insert(MMLRctBx.SelectionStart, "R")
            End If
            Call DispMML(MMLRctBx)
        End If
    End Sub
    '付点
    Private Sub btnDot_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDot2.Click, btnDot1.Click
        ' "btnDot" is six characters, so the suffix is the dot count: btnDot2 writes "..".
        Dim Dots As Integer = Integer.Parse(CType(sender, Button).Name.Substring(6))
        Dim Write As String = New String("."c, Dots)
        Dim TabNo As Integer = Me.tabChannel.SelectedIndex
        Dim MMLRctBx As RichTextBox = CType(Me.tabChannel.SelectedTab.Controls("rtfMML" & TabNo.ToString("00")), RichTextBox)
        If PlayFlag = False Then
            MMLRctBx.Text = MMLRctBx.Text.Insert(MMLRctBx.SelectionStart, Write)
            Call DispMML(MMLRctBx)
        End If
    End Sub
    'タイ
    Private Sub btnTie_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTie.Click
        Dim TabNo As Integer = Me.tabChannel.SelectedIndex
        Dim MMLRctBx As RichTextBox = CType(Me.tabChannel.SelectedTab.Controls("rtfMML" & TabNo.ToString("00")), RichTextBox)
        If PlayFlag = False Then
            MMLRctBx.Text = MMLRctBx.Text.Insert(MMLRctBx.SelectionStart, "^")
            Call DispMML(MMLRctBx)
        End If
    End Sub
    'ボリューム
    Private Sub barVolume_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles barVolume.MouseUp
        ' Handled on MouseUp only, so a value changed by keyboard arrows updates neither Player
        ' nor the MML text.
        Player.Volume = Me.barVolume.Value
        Me.lblVolume.Text = Player.Volume.ToString
        Dim TabNo As Integer = Me.tabChannel.SelectedIndex
        Dim MMLRctBx As RichTextBox = CType(Me.tabChannel.SelectedTab.Controls("rtfMML" & TabNo.ToString("00")), RichTextBox)
        If PlayFlag = False Then
            MMLRctBx.Text = MMLRctBx.Text.Insert(MMLRctBx.SelectionStart, "@V" & Me.lblVolume.Text)
            Call DispMML(MMLRctBx)
        End If
    End Sub
    'オクターブ
    Private Sub barOctave_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles barOctave.MouseUp
        ' The slider value becomes both Player.Octave and the absolute "O" command.
        Player.Octave = Me.barOctave.Value
        Me.lblOctave.Text = Player.Octave.ToString
        Dim TabNo As Integer = Me.tabChannel.SelectedIndex
        Dim MMLRctBx As RichTextBox = CType(Me.tabChannel.SelectedTab.Controls("rtfMML" & TabNo.ToString("00")), RichTextBox)
        If PlayFlag = False Then
            MMLRctBx.Text = MMLRctBx.Text.Insert(MMLRctBx.SelectionStart, "O" & Me.lblOctave.Text)
            Call DispMML(MMLRctBx)
        End If
    End Sub
    'ゲートステップ
    Private Sub barGateStep_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles barGateStep.MouseUp
        ' The slider value is written as the "Q" gate command and stored as Player.GateStep, which
        ' the keyboard preview also sends.
        Player.GateStep = Me.barGateStep.Value
        Me.lblGateStep.Text = Player.GateStep.ToString
        Dim TabNo As Integer = Me.tabChannel.SelectedIndex
        Dim MMLRctBx As RichTextBox = CType(Me.tabChannel.SelectedTab.Controls("rtfMML" & TabNo.ToString("00")), RichTextBox)
        If PlayFlag = False Then
            MMLRctBx.Text = MMLRctBx.Text.Insert(MMLRctBx.SelectionStart, "Q" & Me.lblGateStep.Text)
            Call DispMML(MMLRctBx)
        End If
    End Sub
End Class
