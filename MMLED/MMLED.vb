' Declares the controls and shared state of a Windows Forms window, as one part of a partial class
' derived from Form. The designer region lists every control as a Friend WithEvents field, so the
' class's methods can bind to the controls' events through Handles clauses. Below it are a
' class-private constant and the fields these methods share: a Squid.MML player, and parallel
' arrays of tone names, key rectangles and key numbers. It also keeps a play flag, chord labels,
' sharp and flat name tables, a three-dimensional key table, a used-key list and a Graphics
' object. No field here is initialized, so each stays Nothing, False or zero until code assigns
' it.
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MMLED
    Inherits System.Windows.Forms.Form

#Region "*** Windows フォーム デザイナによって管理されている変数宣言 ***"
    ''' <summary>
    ''' Holds non-visual components; like every reference field here, it stays Nothing until
    ''' something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents rebinds the Handles-clause handlers whenever one of these fields is reassigned,
    ''' so a replaced control keeps its handlers, and Friend opens each control to the whole
    ''' assembly.
    ''' </summary>
    Friend WithEvents btnRest08 As System.Windows.Forms.Button
    Friend WithEvents btnDot2 As System.Windows.Forms.Button
    Friend WithEvents btnDot1 As System.Windows.Forms.Button
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileLine1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileLine2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileQuit As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These note buttons carry the same suffixes, 01 to 64, as the radNote options, but as Buttons
    ''' they only raise Click and keep no selected state.
    ''' </summary>
    Friend WithEvents btnNote01 As System.Windows.Forms.Button
    Friend WithEvents btnNote02 As System.Windows.Forms.Button
    Friend WithEvents btnRest16 As System.Windows.Forms.Button
    Friend WithEvents btnRest32 As System.Windows.Forms.Button
    Friend WithEvents btnNote04 As System.Windows.Forms.Button
    Friend WithEvents btnNote08 As System.Windows.Forms.Button
    Friend WithEvents btnNote16 As System.Windows.Forms.Button
    Friend WithEvents btnNote32 As System.Windows.Forms.Button
    Friend WithEvents tabC As System.Windows.Forms.TabPage
    Friend WithEvents tabD As System.Windows.Forms.TabPage
    Friend WithEvents grpDot As System.Windows.Forms.GroupBox
    Friend WithEvents tabE As System.Windows.Forms.TabPage
    Friend WithEvents tabF As System.Windows.Forms.TabPage
    Friend WithEvents btnRest04 As System.Windows.Forms.Button
    ''' <summary>
    ''' The seven pages tabC through tabB belong to this TabControl only once they are added to its
    ''' TabPages collection, and that collection's order, not the order of these declarations, sets
    ''' the tab order.
    ''' </summary>
    Friend WithEvents tabChord As System.Windows.Forms.TabControl
    Friend WithEvents tabG As System.Windows.Forms.TabPage
    Friend WithEvents tabA As System.Windows.Forms.TabPage
    Friend WithEvents tabB As System.Windows.Forms.TabPage
    Friend WithEvents txtTempo As System.Windows.Forms.TextBox
    Friend WithEvents picTempo As System.Windows.Forms.PictureBox
    Friend WithEvents lblTempoTitle As System.Windows.Forms.Label
    Friend WithEvents lblOctaveTitle As System.Windows.Forms.Label
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblOctave As System.Windows.Forms.Label
    ''' <summary>
    ''' A TrackBar keeps Value between Minimum and Maximum and throws ArgumentOutOfRangeException
    ''' when code sets a value outside that range, so values written here need clamping first.
    ''' </summary>
    Friend WithEvents barOctave As System.Windows.Forms.TrackBar
    Friend WithEvents mnuMML As System.Windows.Forms.MenuStrip
    Friend WithEvents picKeyboard As System.Windows.Forms.PictureBox
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents grpBaseNote As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' With the default AutoCheck, checking one of these seven options clears the others that share
    ''' its parent container, so at most one base note length is checked at a time.
    ''' </summary>
    Friend WithEvents radNote64 As System.Windows.Forms.RadioButton
    Friend WithEvents radNote32 As System.Windows.Forms.RadioButton
    Friend WithEvents radNote01 As System.Windows.Forms.RadioButton
    Friend WithEvents radNote16 As System.Windows.Forms.RadioButton
    Friend WithEvents radNote02 As System.Windows.Forms.RadioButton
    Friend WithEvents radNote08 As System.Windows.Forms.RadioButton
    Friend WithEvents radNote04 As System.Windows.Forms.RadioButton
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents picLogoR As System.Windows.Forms.PictureBox
    Friend WithEvents lblGateStep As System.Windows.Forms.Label
    ''' <summary>
    ''' ShowDialog returns DialogResult.Cancel when the user dismisses the dialog, so FileName is
    ''' meaningful only after an OK result.
    ''' </summary>
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents grpRest As System.Windows.Forms.GroupBox
    Friend WithEvents btnRest01 As System.Windows.Forms.Button
    Friend WithEvents btnRest02 As System.Windows.Forms.Button
    ''' <summary>
    ''' The same DialogResult check applies before reading FileName here.
    ''' </summary>
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grpIndividualNote As System.Windows.Forms.GroupBox
    Friend WithEvents btnNote64 As System.Windows.Forms.Button
    ''' <summary>
    ''' The same Minimum and Maximum range rule as barOctave holds for this TrackBar.
    ''' </summary>
    Friend WithEvents barGateStep As System.Windows.Forms.TrackBar
    Friend WithEvents picLogoL As System.Windows.Forms.PictureBox
    Friend WithEvents lblVolumeTitle As System.Windows.Forms.Label
    Friend WithEvents lblToneTitle As System.Windows.Forms.Label
    ''' <summary>
    ''' The twelve chord check boxes, numbered 03 through 14, are declared out of numeric order;
    ''' each toggles on its own, so any combination can be checked at once.
    ''' </summary>
    Friend WithEvents chkChord14 As System.Windows.Forms.CheckBox
    Friend WithEvents chkChord03 As System.Windows.Forms.CheckBox
    Friend WithEvents chkChord13 As System.Windows.Forms.CheckBox
    Friend WithEvents chkChord04 As System.Windows.Forms.CheckBox
    Friend WithEvents chkChord12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkChord05 As System.Windows.Forms.CheckBox
    Friend WithEvents chkChord11 As System.Windows.Forms.CheckBox
    Friend WithEvents chkChord06 As System.Windows.Forms.CheckBox
    Friend WithEvents chkChord10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkChord07 As System.Windows.Forms.CheckBox
    Friend WithEvents chkChord09 As System.Windows.Forms.CheckBox
    Friend WithEvents chkChord08 As System.Windows.Forms.CheckBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents grpTie As System.Windows.Forms.GroupBox
    Friend WithEvents btnTie As System.Windows.Forms.Button
    Friend WithEvents pnlFiveLines As System.Windows.Forms.Panel
    Friend WithEvents pnlInput As System.Windows.Forms.Panel
    Friend WithEvents pnlKeys As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents picKeys As System.Windows.Forms.PictureBox
    Friend WithEvents btnKeys As System.Windows.Forms.Button
    Friend WithEvents picUsedKey As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The five accidental buttons, double flat through double sharp, hold no checked state, unlike
    ''' the radio buttons above.
    ''' </summary>
    Friend WithEvents btnNatural As System.Windows.Forms.Button
    Friend WithEvents btnFlat As System.Windows.Forms.Button
    Friend WithEvents btnSharp As System.Windows.Forms.Button
    Friend WithEvents btnDoubleFlat As System.Windows.Forms.Button
    Friend WithEvents btnDoubleSharp As System.Windows.Forms.Button
    Friend WithEvents chkNewAll As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Each ornament entry is a separate ToolStripMenuItem; with CheckOnClick left at False,
    ''' clicking raises Click without toggling Checked.
    ''' </summary>
    Friend WithEvents mnuEditStaccato As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditStaccatissimo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditTrillo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditLine1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEditMordente As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditPralltriller As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditGruppetto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditArpeggio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditGlissando As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditPortamento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditTremolo As System.Windows.Forms.ToolStripMenuItem
#End Region

#Region "*** 定数定義 ***"

    ''' <summary>
    ''' Private, yet visible to every part of this partial class; as a Const it is fixed at compile
    ''' time, so changing it changes every use at once.
    ''' </summary>
    Private Const KEY_NUM As Integer = 60

#End Region

#Region "*** 変数定義 ***"

    '*** オブジェクト ***********************************
    ' MIDI演奏オブジェクト
    Private Player As Squid.MML

    '*** 音色リスト *************************************
    ' 音色名
    Private Tone() As String
    ' 鍵盤の各鍵の位置および幅
    Private Pos() As Rectangle

    ' 各鍵のキー番号(16進)
    Private ToneNo() As String

    ' 演奏フラグ
    Private PlayFlag As Boolean

    '*** 和音用ラベルオブジェクト ***********************
    Private lblChord() As Label

    '*** 音名 *******************************************
    ' 半音上げた時の音名
    Private NoteCharSharp() As String
    ' 半音下げた時の音名
    Private NoteCharFlat() As String

    ' シャープモード？
    Private SharpMode As Boolean

    '*** キー情報配列 ***********************************
    ' [Key番号,{0=Pos,1=MIDI,2=Note},Oct] = Pos,MIDI,Note
    Private KeyList(,,) As Integer
    ' 配列上の使用済みのKey番号リスト
    Private UsedKey() As Integer

    '*** 使用済みのキー表示用グラフィック ***************
    Private UsedKeyG As Graphics

#End Region

End Class
