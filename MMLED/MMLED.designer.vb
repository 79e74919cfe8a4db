Partial Class MMLED
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください  。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MMLED))
        Me.btnRest08 = New System.Windows.Forms.Button
        Me.btnDot2 = New System.Windows.Forms.Button
        Me.btnDot1 = New System.Windows.Forms.Button
        Me.lblLine = New System.Windows.Forms.Label
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileLine1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileLine2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFileQuit = New System.Windows.Forms.ToolStripMenuItem
        Me.btnNote01 = New System.Windows.Forms.Button
        Me.btnNote02 = New System.Windows.Forms.Button
        Me.btnRest16 = New System.Windows.Forms.Button
        Me.btnRest32 = New System.Windows.Forms.Button
        Me.btnNote04 = New System.Windows.Forms.Button
        Me.btnNote08 = New System.Windows.Forms.Button
        Me.btnNote16 = New System.Windows.Forms.Button
        Me.btnNote32 = New System.Windows.Forms.Button
        Me.tabC = New System.Windows.Forms.TabPage
        Me.tabD = New System.Windows.Forms.TabPage
        Me.grpDot = New System.Windows.Forms.GroupBox
        Me.tabE = New System.Windows.Forms.TabPage
        Me.tabF = New System.Windows.Forms.TabPage
        Me.btnRest04 = New System.Windows.Forms.Button
        Me.tabChord = New System.Windows.Forms.TabControl
        Me.tabG = New System.Windows.Forms.TabPage
        Me.tabA = New System.Windows.Forms.TabPage
        Me.tabB = New System.Windows.Forms.TabPage
        Me.txtTempo = New System.Windows.Forms.TextBox
        Me.picTempo = New System.Windows.Forms.PictureBox
        Me.lblTempoTitle = New System.Windows.Forms.Label
        Me.lblOctaveTitle = New System.Windows.Forms.Label
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.lblOctave = New System.Windows.Forms.Label
        Me.barOctave = New System.Windows.Forms.TrackBar
        Me.mnuMML = New System.Windows.Forms.MenuStrip
        Me.picKeyboard = New System.Windows.Forms.PictureBox
        Me.btnChange = New System.Windows.Forms.Button
        Me.grpBaseNote = New System.Windows.Forms.GroupBox
        Me.radNote64 = New System.Windows.Forms.RadioButton
        Me.radNote32 = New System.Windows.Forms.RadioButton
        Me.radNote01 = New System.Windows.Forms.RadioButton
        Me.radNote16 = New System.Windows.Forms.RadioButton
        Me.radNote02 = New System.Windows.Forms.RadioButton
        Me.radNote08 = New System.Windows.Forms.RadioButton
        Me.radNote04 = New System.Windows.Forms.RadioButton
        Me.lblTitle = New System.Windows.Forms.Label
        Me.picLogoR = New System.Windows.Forms.PictureBox
        Me.lblGateStep = New System.Windows.Forms.Label
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.grpRest = New System.Windows.Forms.GroupBox
        Me.btnRest01 = New System.Windows.Forms.Button
        Me.btnRest02 = New System.Windows.Forms.Button
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.grpIndividualNote = New System.Windows.Forms.GroupBox
        Me.btnNote64 = New System.Windows.Forms.Button
        Me.barGateStep = New System.Windows.Forms.TrackBar
        Me.picLogoL = New System.Windows.Forms.PictureBox
        Me.lblVolumeTitle = New System.Windows.Forms.Label
        Me.lblToneTitle = New System.Windows.Forms.Label
        Me.lblVolume = New System.Windows.Forms.Label
        Me.lblTone = New System.Windows.Forms.Label
        Me.btnStop = New System.Windows.Forms.Button
        Me.btnPlay = New System.Windows.Forms.Button
        Me.barVolume = New System.Windows.Forms.TrackBar
        Me.cboTone = New System.Windows.Forms.ComboBox
        Me.lblGateStepTitle = New System.Windows.Forms.Label
        Me.picBallW = New System.Windows.Forms.PictureBox
        Me.picBallB = New System.Windows.Forms.PictureBox
        Me.rtfMML00 = New System.Windows.Forms.RichTextBox
        Me.tabChannel = New System.Windows.Forms.TabControl
        Me.tabCH00 = New System.Windows.Forms.TabPage
        Me.tabCH01 = New System.Windows.Forms.TabPage
        Me.rtfMML01 = New System.Windows.Forms.RichTextBox
        Me.tabCH02 = New System.Windows.Forms.TabPage
        Me.rtfMML02 = New System.Windows.Forms.RichTextBox
        Me.tabCH03 = New System.Windows.Forms.TabPage
        Me.rtfMML03 = New System.Windows.Forms.RichTextBox
        Me.tabCH04 = New System.Windows.Forms.TabPage
        Me.rtfMML04 = New System.Windows.Forms.RichTextBox
        Me.tabCH05 = New System.Windows.Forms.TabPage
        Me.rtfMML05 = New System.Windows.Forms.RichTextBox
        Me.tabCH06 = New System.Windows.Forms.TabPage
        Me.rtfMML06 = New System.Windows.Forms.RichTextBox
        Me.tabCH07 = New System.Windows.Forms.TabPage
        Me.rtfMML07 = New System.Windows.Forms.RichTextBox
        Me.tabCH08 = New System.Windows.Forms.TabPage
        Me.rtfMML08 = New System.Windows.Forms.RichTextBox
        Me.tabCH09 = New System.Windows.Forms.TabPage
        Me.rtfMML09 = New System.Windows.Forms.RichTextBox
        Me.tabCH10 = New System.Windows.Forms.TabPage
        Me.rtfMML10 = New System.Windows.Forms.RichTextBox
        Me.tabCH11 = New System.Windows.Forms.TabPage
        Me.rtfMML11 = New System.Windows.Forms.RichTextBox
        Me.tabCH12 = New System.Windows.Forms.TabPage
        Me.rtfMML12 = New System.Windows.Forms.RichTextBox
        Me.tabCH13 = New System.Windows.Forms.TabPage
        Me.rtfMML13 = New System.Windows.Forms.RichTextBox
        Me.tabCH14 = New System.Windows.Forms.TabPage
        Me.rtfMML14 = New System.Windows.Forms.RichTextBox
        Me.tabCH15 = New System.Windows.Forms.TabPage
        Me.rtfMML15 = New System.Windows.Forms.RichTextBox
        Me.chkChannel02 = New System.Windows.Forms.CheckBox
        Me.chkChannel01 = New System.Windows.Forms.CheckBox
        Me.chkChannel00 = New System.Windows.Forms.CheckBox
        Me.chkChannel05 = New System.Windows.Forms.CheckBox
        Me.chkChannel04 = New System.Windows.Forms.CheckBox
        Me.chkChannel03 = New System.Windows.Forms.CheckBox
        Me.chkChannel10 = New System.Windows.Forms.CheckBox
        Me.chkChannel09 = New System.Windows.Forms.CheckBox
        Me.chkChannel08 = New System.Windows.Forms.CheckBox
        Me.chkChannel07 = New System.Windows.Forms.CheckBox
        Me.chkChannel06 = New System.Windows.Forms.CheckBox
        Me.chkChannel15 = New System.Windows.Forms.CheckBox
        Me.chkChannel14 = New System.Windows.Forms.CheckBox
        Me.chkChannel13 = New System.Windows.Forms.CheckBox
        Me.chkChannel12 = New System.Windows.Forms.CheckBox
        Me.chkChannel11 = New System.Windows.Forms.CheckBox
        Me.grpNote = New System.Windows.Forms.GroupBox
        Me.grpChord = New System.Windows.Forms.GroupBox
        Me.chkChord00 = New System.Windows.Forms.CheckBox
        Me.chkChord01 = New System.Windows.Forms.CheckBox
        Me.chkChord15 = New System.Windows.Forms.CheckBox
        Me.chkChord02 = New System.Windows.Forms.CheckBox
        Me.chkChord14 = New System.Windows.Forms.CheckBox
        Me.chkChord03 = New System.Windows.Forms.CheckBox
        Me.chkChord13 = New System.Windows.Forms.CheckBox
        Me.chkChord04 = New System.Windows.Forms.CheckBox
        Me.chkChord12 = New System.Windows.Forms.CheckBox
        Me.chkChord05 = New System.Windows.Forms.CheckBox
        Me.chkChord11 = New System.Windows.Forms.CheckBox
        Me.chkChord06 = New System.Windows.Forms.CheckBox
        Me.chkChord10 = New System.Windows.Forms.CheckBox
        Me.chkChord07 = New System.Windows.Forms.CheckBox
        Me.chkChord09 = New System.Windows.Forms.CheckBox
        Me.chkChord08 = New System.Windows.Forms.CheckBox
        Me.btnNew = New System.Windows.Forms.Button
        Me.grpTie = New System.Windows.Forms.GroupBox
        Me.btnTie = New System.Windows.Forms.Button
        Me.pnlFiveLines = New System.Windows.Forms.Panel
        Me.btnDoubleFlat = New System.Windows.Forms.Button
        Me.btnDoubleSharp = New System.Windows.Forms.Button
        Me.btnNatural = New System.Windows.Forms.Button
        Me.btnFlat = New System.Windows.Forms.Button
        Me.btnSharp = New System.Windows.Forms.Button
        Me.btnKeys = New System.Windows.Forms.Button
        Me.pnlInput = New System.Windows.Forms.Panel
        Me.picUsedKey = New System.Windows.Forms.PictureBox
        Me.pnlKeys = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.picKeys = New System.Windows.Forms.PictureBox
        Me.chkNewAll = New System.Windows.Forms.CheckBox
        Me.mnuEditStaccato = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditStaccatissimo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditTrillo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditLine1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuEditMordente = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditPralltriller = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditGruppetto = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditArpeggio = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditGlissando = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditPortamento = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditTremolo = New System.Windows.Forms.ToolStripMenuItem
        Me.grpDot.SuspendLayout()
        Me.tabChord.SuspendLayout()
        CType(Me.picTempo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.barOctave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuMML.SuspendLayout()
        CType(Me.picKeyboard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBaseNote.SuspendLayout()
        CType(Me.picLogoR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRest.SuspendLayout()
        Me.grpIndividualNote.SuspendLayout()
        CType(Me.barGateStep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogoL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.barVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBallW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBallB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabChannel.SuspendLayout()
        Me.tabCH00.SuspendLayout()
        Me.tabCH01.SuspendLayout()
        Me.tabCH02.SuspendLayout()
        Me.tabCH03.SuspendLayout()
        Me.tabCH04.SuspendLayout()
        Me.tabCH05.SuspendLayout()
        Me.tabCH06.SuspendLayout()
        Me.tabCH07.SuspendLayout()
        Me.tabCH08.SuspendLayout()
        Me.tabCH09.SuspendLayout()
        Me.tabCH10.SuspendLayout()
        Me.tabCH11.SuspendLayout()
        Me.tabCH12.SuspendLayout()
        Me.tabCH13.SuspendLayout()
        Me.tabCH14.SuspendLayout()
        Me.tabCH15.SuspendLayout()
        Me.grpNote.SuspendLayout()
        Me.grpChord.SuspendLayout()
        Me.grpTie.SuspendLayout()
        Me.pnlFiveLines.SuspendLayout()
        Me.pnlInput.SuspendLayout()
        CType(Me.picUsedKey, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlKeys.SuspendLayout()
        CType(Me.picKeys, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnRest08
        '
        Me.btnRest08.BackColor = System.Drawing.Color.White
        Me.btnRest08.Image = CType(resources.GetObject("btnRest08.Image"), System.Drawing.Image)
        Me.btnRest08.Location = New System.Drawing.Point(88, 21)
        Me.btnRest08.Name = "btnRest08"
        Me.btnRest08.Size = New System.Drawing.Size(38, 66)
        Me.btnRest08.TabIndex = 2
        Me.btnRest08.UseVisualStyleBackColor = False
        '
        'btnDot2
        '
        Me.btnDot2.BackColor = System.Drawing.Color.White
        Me.btnDot2.Image = CType(resources.GetObject("btnDot2.Image"), System.Drawing.Image)
        Me.btnDot2.Location = New System.Drawing.Point(48, 21)
        Me.btnDot2.Name = "btnDot2"
        Me.btnDot2.Size = New System.Drawing.Size(38, 66)
        Me.btnDot2.TabIndex = 1
        Me.btnDot2.UseVisualStyleBackColor = False
        '
        'btnDot1
        '
        Me.btnDot1.BackColor = System.Drawing.Color.White
        Me.btnDot1.Image = CType(resources.GetObject("btnDot1.Image"), System.Drawing.Image)
        Me.btnDot1.Location = New System.Drawing.Point(7, 21)
        Me.btnDot1.Name = "btnDot1"
        Me.btnDot1.Size = New System.Drawing.Size(38, 66)
        Me.btnDot1.TabIndex = 0
        Me.btnDot1.UseVisualStyleBackColor = False
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.Color.Black
        Me.lblLine.Location = New System.Drawing.Point(14, 95)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(1049, 2)
        Me.lblLine.TabIndex = 72
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileLine1, Me.mnuFileOpen, Me.mnuFileSaveAs, Me.mnuFileLine2, Me.mnuFileQuit})
        Me.mnuFile.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(40, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFileNew.Size = New System.Drawing.Size(340, 22)
        Me.mnuFileNew.Text = "新規作成（&N）"
        '
        'mnuFileLine1
        '
        Me.mnuFileLine1.Name = "mnuFileLine1"
        Me.mnuFileLine1.Size = New System.Drawing.Size(337, 6)
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(340, 22)
        Me.mnuFileOpen.Text = "ファイルを開く（&O）"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(340, 22)
        Me.mnuFileSaveAs.Text = "名前を付けてファイルを保存（&A）"
        '
        'mnuFileLine2
        '
        Me.mnuFileLine2.Name = "mnuFileLine2"
        Me.mnuFileLine2.Size = New System.Drawing.Size(337, 6)
        '
        'mnuFileQuit
        '
        Me.mnuFileQuit.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuFileQuit.Name = "mnuFileQuit"
        Me.mnuFileQuit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuFileQuit.Size = New System.Drawing.Size(340, 22)
        Me.mnuFileQuit.Text = "終了（&X）"
        '
        'btnNote01
        '
        Me.btnNote01.Image = CType(resources.GetObject("btnNote01.Image"), System.Drawing.Image)
        Me.btnNote01.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNote01.Location = New System.Drawing.Point(251, 20)
        Me.btnNote01.Name = "btnNote01"
        Me.btnNote01.Size = New System.Drawing.Size(38, 66)
        Me.btnNote01.TabIndex = 6
        Me.btnNote01.UseVisualStyleBackColor = True
        '
        'btnNote02
        '
        Me.btnNote02.Image = CType(resources.GetObject("btnNote02.Image"), System.Drawing.Image)
        Me.btnNote02.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNote02.Location = New System.Drawing.Point(210, 21)
        Me.btnNote02.Name = "btnNote02"
        Me.btnNote02.Size = New System.Drawing.Size(38, 66)
        Me.btnNote02.TabIndex = 5
        Me.btnNote02.UseVisualStyleBackColor = True
        '
        'btnRest16
        '
        Me.btnRest16.BackColor = System.Drawing.Color.White
        Me.btnRest16.Image = CType(resources.GetObject("btnRest16.Image"), System.Drawing.Image)
        Me.btnRest16.Location = New System.Drawing.Point(47, 21)
        Me.btnRest16.Name = "btnRest16"
        Me.btnRest16.Size = New System.Drawing.Size(38, 66)
        Me.btnRest16.TabIndex = 1
        Me.btnRest16.UseVisualStyleBackColor = False
        '
        'btnRest32
        '
        Me.btnRest32.BackColor = System.Drawing.Color.White
        Me.btnRest32.Image = CType(resources.GetObject("btnRest32.Image"), System.Drawing.Image)
        Me.btnRest32.Location = New System.Drawing.Point(6, 21)
        Me.btnRest32.Name = "btnRest32"
        Me.btnRest32.Size = New System.Drawing.Size(38, 66)
        Me.btnRest32.TabIndex = 0
        Me.btnRest32.UseVisualStyleBackColor = False
        '
        'btnNote04
        '
        Me.btnNote04.Image = CType(resources.GetObject("btnNote04.Image"), System.Drawing.Image)
        Me.btnNote04.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNote04.Location = New System.Drawing.Point(169, 21)
        Me.btnNote04.Name = "btnNote04"
        Me.btnNote04.Size = New System.Drawing.Size(38, 66)
        Me.btnNote04.TabIndex = 4
        Me.btnNote04.UseVisualStyleBackColor = True
        '
        'btnNote08
        '
        Me.btnNote08.Image = CType(resources.GetObject("btnNote08.Image"), System.Drawing.Image)
        Me.btnNote08.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNote08.Location = New System.Drawing.Point(128, 21)
        Me.btnNote08.Name = "btnNote08"
        Me.btnNote08.Size = New System.Drawing.Size(38, 66)
        Me.btnNote08.TabIndex = 3
        Me.btnNote08.UseVisualStyleBackColor = True
        '
        'btnNote16
        '
        Me.btnNote16.Image = CType(resources.GetObject("btnNote16.Image"), System.Drawing.Image)
        Me.btnNote16.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNote16.Location = New System.Drawing.Point(87, 21)
        Me.btnNote16.Name = "btnNote16"
        Me.btnNote16.Size = New System.Drawing.Size(38, 66)
        Me.btnNote16.TabIndex = 2
        Me.btnNote16.UseVisualStyleBackColor = True
        '
        'btnNote32
        '
        Me.btnNote32.Image = CType(resources.GetObject("btnNote32.Image"), System.Drawing.Image)
        Me.btnNote32.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNote32.Location = New System.Drawing.Point(46, 21)
        Me.btnNote32.Name = "btnNote32"
        Me.btnNote32.Size = New System.Drawing.Size(38, 66)
        Me.btnNote32.TabIndex = 1
        Me.btnNote32.UseVisualStyleBackColor = True
        '
        'tabC
        '
        Me.tabC.Location = New System.Drawing.Point(4, 24)
        Me.tabC.Name = "tabC"
        Me.tabC.Padding = New System.Windows.Forms.Padding(3)
        Me.tabC.Size = New System.Drawing.Size(1043, 152)
        Me.tabC.TabIndex = 0
        Me.tabC.Text = "C"
        Me.tabC.UseVisualStyleBackColor = True
        '
        'tabD
        '
        Me.tabD.Location = New System.Drawing.Point(4, 24)
        Me.tabD.Name = "tabD"
        Me.tabD.Padding = New System.Windows.Forms.Padding(3)
        Me.tabD.Size = New System.Drawing.Size(1043, 152)
        Me.tabD.TabIndex = 1
        Me.tabD.Text = "D"
        Me.tabD.UseVisualStyleBackColor = True
        '
        'grpDot
        '
        Me.grpDot.Controls.Add(Me.btnDot2)
        Me.grpDot.Controls.Add(Me.btnDot1)
        Me.grpDot.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDot.Location = New System.Drawing.Point(902, 136)
        Me.grpDot.Name = "grpDot"
        Me.grpDot.Size = New System.Drawing.Size(92, 93)
        Me.grpDot.TabIndex = 66
        Me.grpDot.TabStop = False
        Me.grpDot.Text = "DOT"
        '
        'tabE
        '
        Me.tabE.Location = New System.Drawing.Point(4, 24)
        Me.tabE.Name = "tabE"
        Me.tabE.Size = New System.Drawing.Size(1043, 152)
        Me.tabE.TabIndex = 2
        Me.tabE.Text = "E"
        Me.tabE.UseVisualStyleBackColor = True
        '
        'tabF
        '
        Me.tabF.Location = New System.Drawing.Point(4, 24)
        Me.tabF.Name = "tabF"
        Me.tabF.Size = New System.Drawing.Size(1043, 152)
        Me.tabF.TabIndex = 3
        Me.tabF.Text = "F"
        Me.tabF.UseVisualStyleBackColor = True
        '
        'btnRest04
        '
        Me.btnRest04.BackColor = System.Drawing.Color.White
        Me.btnRest04.Image = CType(resources.GetObject("btnRest04.Image"), System.Drawing.Image)
        Me.btnRest04.Location = New System.Drawing.Point(129, 21)
        Me.btnRest04.Name = "btnRest04"
        Me.btnRest04.Size = New System.Drawing.Size(38, 66)
        Me.btnRest04.TabIndex = 3
        Me.btnRest04.UseVisualStyleBackColor = False
        '
        'tabChord
        '
        Me.tabChord.Controls.Add(Me.tabC)
        Me.tabChord.Controls.Add(Me.tabD)
        Me.tabChord.Controls.Add(Me.tabE)
        Me.tabChord.Controls.Add(Me.tabF)
        Me.tabChord.Controls.Add(Me.tabG)
        Me.tabChord.Controls.Add(Me.tabA)
        Me.tabChord.Controls.Add(Me.tabB)
        Me.tabChord.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabChord.Location = New System.Drawing.Point(12, 235)
        Me.tabChord.Name = "tabChord"
        Me.tabChord.SelectedIndex = 0
        Me.tabChord.Size = New System.Drawing.Size(1051, 180)
        Me.tabChord.TabIndex = 74
        Me.tabChord.Visible = False
        '
        'tabG
        '
        Me.tabG.Location = New System.Drawing.Point(4, 24)
        Me.tabG.Name = "tabG"
        Me.tabG.Size = New System.Drawing.Size(1043, 152)
        Me.tabG.TabIndex = 4
        Me.tabG.Text = "G"
        Me.tabG.UseVisualStyleBackColor = True
        '
        'tabA
        '
        Me.tabA.Location = New System.Drawing.Point(4, 24)
        Me.tabA.Name = "tabA"
        Me.tabA.Size = New System.Drawing.Size(1043, 152)
        Me.tabA.TabIndex = 5
        Me.tabA.Text = "A"
        Me.tabA.UseVisualStyleBackColor = True
        '
        'tabB
        '
        Me.tabB.Location = New System.Drawing.Point(4, 24)
        Me.tabB.Name = "tabB"
        Me.tabB.Size = New System.Drawing.Size(1043, 152)
        Me.tabB.TabIndex = 6
        Me.tabB.Text = "B"
        Me.tabB.UseVisualStyleBackColor = True
        '
        'txtTempo
        '
        Me.txtTempo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTempo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTempo.Location = New System.Drawing.Point(85, 108)
        Me.txtTempo.Name = "txtTempo"
        Me.txtTempo.Size = New System.Drawing.Size(24, 15)
        Me.txtTempo.TabIndex = 50
        Me.txtTempo.Text = "120"
        Me.txtTempo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'picTempo
        '
        Me.picTempo.Image = CType(resources.GetObject("picTempo.Image"), System.Drawing.Image)
        Me.picTempo.Location = New System.Drawing.Point(62, 105)
        Me.picTempo.Name = "picTempo"
        Me.picTempo.Size = New System.Drawing.Size(55, 22)
        Me.picTempo.TabIndex = 68
        Me.picTempo.TabStop = False
        '
        'lblTempoTitle
        '
        Me.lblTempoTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblTempoTitle.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempoTitle.Location = New System.Drawing.Point(10, 105)
        Me.lblTempoTitle.Name = "lblTempoTitle"
        Me.lblTempoTitle.Size = New System.Drawing.Size(52, 23)
        Me.lblTempoTitle.TabIndex = 67
        Me.lblTempoTitle.Text = "TEMPO"
        Me.lblTempoTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOctaveTitle
        '
        Me.lblOctaveTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblOctaveTitle.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOctaveTitle.Location = New System.Drawing.Point(360, 103)
        Me.lblOctaveTitle.Name = "lblOctaveTitle"
        Me.lblOctaveTitle.Size = New System.Drawing.Size(62, 27)
        Me.lblOctaveTitle.TabIndex = 71
        Me.lblOctaveTitle.Text = "OCTAVE"
        Me.lblOctaveTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditStaccato, Me.mnuEditStaccatissimo, Me.mnuEditLine1, Me.mnuEditTrillo, Me.mnuEditMordente, Me.mnuEditPralltriller, Me.mnuEditGruppetto, Me.mnuEditArpeggio, Me.mnuEditGlissando, Me.mnuEditPortamento, Me.mnuEditTremolo})
        Me.mnuEdit.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(40, 20)
        Me.mnuEdit.Text = "&Edit"
        '
        'lblOctave
        '
        Me.lblOctave.BackColor = System.Drawing.Color.White
        Me.lblOctave.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOctave.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOctave.Location = New System.Drawing.Point(488, 106)
        Me.lblOctave.Name = "lblOctave"
        Me.lblOctave.Size = New System.Drawing.Size(25, 22)
        Me.lblOctave.TabIndex = 70
        Me.lblOctave.Text = "5"
        Me.lblOctave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'barOctave
        '
        Me.barOctave.LargeChange = 16
        Me.barOctave.Location = New System.Drawing.Point(415, 106)
        Me.barOctave.Minimum = 1
        Me.barOctave.Name = "barOctave"
        Me.barOctave.Size = New System.Drawing.Size(76, 45)
        Me.barOctave.TabIndex = 69
        Me.barOctave.Value = 5
        '
        'mnuMML
        '
        Me.mnuMML.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mnuMML.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit})
        Me.mnuMML.Location = New System.Drawing.Point(0, 0)
        Me.mnuMML.Name = "mnuMML"
        Me.mnuMML.Size = New System.Drawing.Size(1077, 24)
        Me.mnuMML.TabIndex = 73
        Me.mnuMML.Text = "MenuStrip1"
        '
        'picKeyboard
        '
        Me.picKeyboard.Image = CType(resources.GetObject("picKeyboard.Image"), System.Drawing.Image)
        Me.picKeyboard.Location = New System.Drawing.Point(12, 235)
        Me.picKeyboard.Name = "picKeyboard"
        Me.picKeyboard.Size = New System.Drawing.Size(1051, 180)
        Me.picKeyboard.TabIndex = 45
        Me.picKeyboard.TabStop = False
        '
        'btnChange
        '
        Me.btnChange.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChange.Location = New System.Drawing.Point(885, 58)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(178, 29)
        Me.btnChange.TabIndex = 75
        Me.btnChange.Text = "Keyboard - Chord - Score"
        Me.btnChange.UseVisualStyleBackColor = True
        '
        'grpBaseNote
        '
        Me.grpBaseNote.Controls.Add(Me.radNote64)
        Me.grpBaseNote.Controls.Add(Me.radNote32)
        Me.grpBaseNote.Controls.Add(Me.radNote01)
        Me.grpBaseNote.Controls.Add(Me.radNote16)
        Me.grpBaseNote.Controls.Add(Me.radNote02)
        Me.grpBaseNote.Controls.Add(Me.radNote08)
        Me.grpBaseNote.Controls.Add(Me.radNote04)
        Me.grpBaseNote.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBaseNote.Location = New System.Drawing.Point(12, 136)
        Me.grpBaseNote.Name = "grpBaseNote"
        Me.grpBaseNote.Size = New System.Drawing.Size(295, 93)
        Me.grpBaseNote.TabIndex = 63
        Me.grpBaseNote.TabStop = False
        Me.grpBaseNote.Text = "BASE NOTE"
        '
        'radNote64
        '
        Me.radNote64.Appearance = System.Windows.Forms.Appearance.Button
        Me.radNote64.BackColor = System.Drawing.Color.White
        Me.radNote64.Image = CType(resources.GetObject("radNote64.Image"), System.Drawing.Image)
        Me.radNote64.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.radNote64.Location = New System.Drawing.Point(5, 20)
        Me.radNote64.Name = "radNote64"
        Me.radNote64.Size = New System.Drawing.Size(38, 66)
        Me.radNote64.TabIndex = 30
        Me.radNote64.UseVisualStyleBackColor = False
        '
        'radNote32
        '
        Me.radNote32.Appearance = System.Windows.Forms.Appearance.Button
        Me.radNote32.BackColor = System.Drawing.Color.White
        Me.radNote32.Image = CType(resources.GetObject("radNote32.Image"), System.Drawing.Image)
        Me.radNote32.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.radNote32.Location = New System.Drawing.Point(46, 20)
        Me.radNote32.Name = "radNote32"
        Me.radNote32.Size = New System.Drawing.Size(38, 66)
        Me.radNote32.TabIndex = 24
        Me.radNote32.UseVisualStyleBackColor = False
        '
        'radNote01
        '
        Me.radNote01.Appearance = System.Windows.Forms.Appearance.Button
        Me.radNote01.BackColor = System.Drawing.Color.White
        Me.radNote01.Image = CType(resources.GetObject("radNote01.Image"), System.Drawing.Image)
        Me.radNote01.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.radNote01.Location = New System.Drawing.Point(251, 20)
        Me.radNote01.Name = "radNote01"
        Me.radNote01.Size = New System.Drawing.Size(38, 66)
        Me.radNote01.TabIndex = 29
        Me.radNote01.UseVisualStyleBackColor = False
        '
        'radNote16
        '
        Me.radNote16.Appearance = System.Windows.Forms.Appearance.Button
        Me.radNote16.BackColor = System.Drawing.Color.White
        Me.radNote16.Image = CType(resources.GetObject("radNote16.Image"), System.Drawing.Image)
        Me.radNote16.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.radNote16.Location = New System.Drawing.Point(87, 20)
        Me.radNote16.Name = "radNote16"
        Me.radNote16.Size = New System.Drawing.Size(38, 66)
        Me.radNote16.TabIndex = 25
        Me.radNote16.UseVisualStyleBackColor = False
        '
        'radNote02
        '
        Me.radNote02.Appearance = System.Windows.Forms.Appearance.Button
        Me.radNote02.BackColor = System.Drawing.Color.White
        Me.radNote02.Image = CType(resources.GetObject("radNote02.Image"), System.Drawing.Image)
        Me.radNote02.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.radNote02.Location = New System.Drawing.Point(210, 20)
        Me.radNote02.Name = "radNote02"
        Me.radNote02.Size = New System.Drawing.Size(38, 66)
        Me.radNote02.TabIndex = 28
        Me.radNote02.UseVisualStyleBackColor = False
        '
        'radNote08
        '
        Me.radNote08.Appearance = System.Windows.Forms.Appearance.Button
        Me.radNote08.BackColor = System.Drawing.Color.White
        Me.radNote08.Image = CType(resources.GetObject("radNote08.Image"), System.Drawing.Image)
        Me.radNote08.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.radNote08.Location = New System.Drawing.Point(128, 20)
        Me.radNote08.Name = "radNote08"
        Me.radNote08.Size = New System.Drawing.Size(38, 66)
        Me.radNote08.TabIndex = 26
        Me.radNote08.UseVisualStyleBackColor = False
        '
        'radNote04
        '
        Me.radNote04.Appearance = System.Windows.Forms.Appearance.Button
        Me.radNote04.BackColor = System.Drawing.Color.White
        Me.radNote04.Checked = True
        Me.radNote04.Image = CType(resources.GetObject("radNote04.Image"), System.Drawing.Image)
        Me.radNote04.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.radNote04.Location = New System.Drawing.Point(169, 20)
        Me.radNote04.Name = "radNote04"
        Me.radNote04.Size = New System.Drawing.Size(38, 66)
        Me.radNote04.TabIndex = 27
        Me.radNote04.TabStop = True
        Me.radNote04.UseVisualStyleBackColor = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(425, 38)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(226, 42)
        Me.lblTitle.TabIndex = 62
        Me.lblTitle.Text = "MML Editor"
        '
        'picLogoR
        '
        Me.picLogoR.BackColor = System.Drawing.Color.Transparent
        Me.picLogoR.Image = CType(resources.GetObject("picLogoR.Image"), System.Drawing.Image)
        Me.picLogoR.Location = New System.Drawing.Point(692, 30)
        Me.picLogoR.Name = "picLogoR"
        Me.picLogoR.Size = New System.Drawing.Size(54, 57)
        Me.picLogoR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogoR.TabIndex = 61
        Me.picLogoR.TabStop = False
        '
        'lblGateStep
        '
        Me.lblGateStep.BackColor = System.Drawing.Color.White
        Me.lblGateStep.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGateStep.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGateStep.Location = New System.Drawing.Point(662, 106)
        Me.lblGateStep.Name = "lblGateStep"
        Me.lblGateStep.Size = New System.Drawing.Size(21, 22)
        Me.lblGateStep.TabIndex = 59
        Me.lblGateStep.Text = "7"
        Me.lblGateStep.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dlgSave
        '
        Me.dlgSave.DefaultExt = "mml"
        Me.dlgSave.Filter = "MML Files (*.mml)|*.mml|Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        Me.dlgSave.Title = "MMLデータの保存"
        '
        'grpRest
        '
        Me.grpRest.Controls.Add(Me.btnRest01)
        Me.grpRest.Controls.Add(Me.btnRest02)
        Me.grpRest.Controls.Add(Me.btnRest04)
        Me.grpRest.Controls.Add(Me.btnRest08)
        Me.grpRest.Controls.Add(Me.btnRest16)
        Me.grpRest.Controls.Add(Me.btnRest32)
        Me.grpRest.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRest.Location = New System.Drawing.Point(632, 136)
        Me.grpRest.Name = "grpRest"
        Me.grpRest.Size = New System.Drawing.Size(255, 93)
        Me.grpRest.TabIndex = 65
        Me.grpRest.TabStop = False
        Me.grpRest.Text = "REST"
        '
        'btnRest01
        '
        Me.btnRest01.BackColor = System.Drawing.Color.White
        Me.btnRest01.Image = CType(resources.GetObject("btnRest01.Image"), System.Drawing.Image)
        Me.btnRest01.Location = New System.Drawing.Point(211, 21)
        Me.btnRest01.Name = "btnRest01"
        Me.btnRest01.Size = New System.Drawing.Size(38, 66)
        Me.btnRest01.TabIndex = 5
        Me.btnRest01.UseVisualStyleBackColor = False
        '
        'btnRest02
        '
        Me.btnRest02.BackColor = System.Drawing.Color.White
        Me.btnRest02.Image = CType(resources.GetObject("btnRest02.Image"), System.Drawing.Image)
        Me.btnRest02.Location = New System.Drawing.Point(170, 21)
        Me.btnRest02.Name = "btnRest02"
        Me.btnRest02.Size = New System.Drawing.Size(38, 66)
        Me.btnRest02.TabIndex = 4
        Me.btnRest02.UseVisualStyleBackColor = False
        '
        'dlgOpen
        '
        Me.dlgOpen.DefaultExt = "mml"
        Me.dlgOpen.FileName = "OpenFileDialog1"
        Me.dlgOpen.Filter = "MML Files (*.mml)|*.mml|Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        Me.dlgOpen.Title = "MMLデータの読込"
        '
        'grpIndividualNote
        '
        Me.grpIndividualNote.Controls.Add(Me.btnNote01)
        Me.grpIndividualNote.Controls.Add(Me.btnNote02)
        Me.grpIndividualNote.Controls.Add(Me.btnNote04)
        Me.grpIndividualNote.Controls.Add(Me.btnNote08)
        Me.grpIndividualNote.Controls.Add(Me.btnNote16)
        Me.grpIndividualNote.Controls.Add(Me.btnNote32)
        Me.grpIndividualNote.Controls.Add(Me.btnNote64)
        Me.grpIndividualNote.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpIndividualNote.Location = New System.Drawing.Point(322, 136)
        Me.grpIndividualNote.Name = "grpIndividualNote"
        Me.grpIndividualNote.Size = New System.Drawing.Size(295, 93)
        Me.grpIndividualNote.TabIndex = 64
        Me.grpIndividualNote.TabStop = False
        Me.grpIndividualNote.Text = "INDIVIDUAL NOTE"
        '
        'btnNote64
        '
        Me.btnNote64.Image = CType(resources.GetObject("btnNote64.Image"), System.Drawing.Image)
        Me.btnNote64.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNote64.Location = New System.Drawing.Point(5, 21)
        Me.btnNote64.Name = "btnNote64"
        Me.btnNote64.Size = New System.Drawing.Size(38, 66)
        Me.btnNote64.TabIndex = 0
        Me.btnNote64.UseVisualStyleBackColor = True
        '
        'barGateStep
        '
        Me.barGateStep.LargeChange = 16
        Me.barGateStep.Location = New System.Drawing.Point(589, 106)
        Me.barGateStep.Maximum = 8
        Me.barGateStep.Minimum = 1
        Me.barGateStep.Name = "barGateStep"
        Me.barGateStep.Size = New System.Drawing.Size(76, 45)
        Me.barGateStep.TabIndex = 58
        Me.barGateStep.Value = 7
        '
        'picLogoL
        '
        Me.picLogoL.BackColor = System.Drawing.Color.Transparent
        Me.picLogoL.Image = CType(resources.GetObject("picLogoL.Image"), System.Drawing.Image)
        Me.picLogoL.Location = New System.Drawing.Point(331, 30)
        Me.picLogoL.Name = "picLogoL"
        Me.picLogoL.Size = New System.Drawing.Size(54, 57)
        Me.picLogoL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogoL.TabIndex = 57
        Me.picLogoL.TabStop = False
        '
        'lblVolumeTitle
        '
        Me.lblVolumeTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblVolumeTitle.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolumeTitle.Location = New System.Drawing.Point(679, 103)
        Me.lblVolumeTitle.Name = "lblVolumeTitle"
        Me.lblVolumeTitle.Size = New System.Drawing.Size(73, 27)
        Me.lblVolumeTitle.TabIndex = 56
        Me.lblVolumeTitle.Text = "VOLUME"
        Me.lblVolumeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblToneTitle
        '
        Me.lblToneTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblToneTitle.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToneTitle.Location = New System.Drawing.Point(120, 105)
        Me.lblToneTitle.Name = "lblToneTitle"
        Me.lblToneTitle.Size = New System.Drawing.Size(44, 23)
        Me.lblToneTitle.TabIndex = 55
        Me.lblToneTitle.Text = "TONE"
        Me.lblToneTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVolume
        '
        Me.lblVolume.BackColor = System.Drawing.Color.White
        Me.lblVolume.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVolume.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolume.Location = New System.Drawing.Point(1030, 106)
        Me.lblVolume.Name = "lblVolume"
        Me.lblVolume.Size = New System.Drawing.Size(32, 23)
        Me.lblVolume.TabIndex = 54
        Me.lblVolume.Text = "112"
        Me.lblVolume.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTone
        '
        Me.lblTone.BackColor = System.Drawing.Color.White
        Me.lblTone.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTone.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTone.Location = New System.Drawing.Point(324, 106)
        Me.lblTone.Name = "lblTone"
        Me.lblTone.Size = New System.Drawing.Size(32, 22)
        Me.lblTone.TabIndex = 53
        Me.lblTone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnStop
        '
        Me.btnStop.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.Location = New System.Drawing.Point(944, 526)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(119, 77)
        Me.btnStop.TabIndex = 49
        Me.btnStop.Text = "STOP"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnPlay
        '
        Me.btnPlay.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlay.Location = New System.Drawing.Point(945, 443)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(119, 77)
        Me.btnPlay.TabIndex = 48
        Me.btnPlay.Text = "PLAY"
        Me.btnPlay.UseVisualStyleBackColor = True
        '
        'barVolume
        '
        Me.barVolume.LargeChange = 16
        Me.barVolume.Location = New System.Drawing.Point(745, 106)
        Me.barVolume.Maximum = 127
        Me.barVolume.Name = "barVolume"
        Me.barVolume.Size = New System.Drawing.Size(288, 45)
        Me.barVolume.TabIndex = 47
        Me.barVolume.Value = 112
        '
        'cboTone
        '
        Me.cboTone.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTone.FormattingEnabled = True
        Me.cboTone.Location = New System.Drawing.Point(166, 106)
        Me.cboTone.Name = "cboTone"
        Me.cboTone.Size = New System.Drawing.Size(152, 23)
        Me.cboTone.TabIndex = 46
        '
        'lblGateStepTitle
        '
        Me.lblGateStepTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblGateStepTitle.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGateStepTitle.Location = New System.Drawing.Point(511, 103)
        Me.lblGateStepTitle.Name = "lblGateStepTitle"
        Me.lblGateStepTitle.Size = New System.Drawing.Size(85, 27)
        Me.lblGateStepTitle.TabIndex = 60
        Me.lblGateStepTitle.Text = "GATE/STEP"
        Me.lblGateStepTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picBallW
        '
        Me.picBallW.BackColor = System.Drawing.Color.White
        Me.picBallW.Image = CType(resources.GetObject("picBallW.Image"), System.Drawing.Image)
        Me.picBallW.Location = New System.Drawing.Point(229, 363)
        Me.picBallW.Name = "picBallW"
        Me.picBallW.Size = New System.Drawing.Size(18, 18)
        Me.picBallW.TabIndex = 52
        Me.picBallW.TabStop = False
        Me.picBallW.Visible = False
        '
        'picBallB
        '
        Me.picBallB.BackColor = System.Drawing.Color.Black
        Me.picBallB.Image = CType(resources.GetObject("picBallB.Image"), System.Drawing.Image)
        Me.picBallB.Location = New System.Drawing.Point(183, 286)
        Me.picBallB.Name = "picBallB"
        Me.picBallB.Size = New System.Drawing.Size(18, 18)
        Me.picBallB.TabIndex = 51
        Me.picBallB.TabStop = False
        Me.picBallB.Visible = False
        '
        'rtfMML00
        '
        Me.rtfMML00.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfMML00.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfMML00.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.rtfMML00.Location = New System.Drawing.Point(3, 3)
        Me.rtfMML00.Name = "rtfMML00"
        Me.rtfMML00.Size = New System.Drawing.Size(913, 148)
        Me.rtfMML00.TabIndex = 44
        Me.rtfMML00.Text = ""
        '
        'tabChannel
        '
        Me.tabChannel.Controls.Add(Me.tabCH00)
        Me.tabChannel.Controls.Add(Me.tabCH01)
        Me.tabChannel.Controls.Add(Me.tabCH02)
        Me.tabChannel.Controls.Add(Me.tabCH03)
        Me.tabChannel.Controls.Add(Me.tabCH04)
        Me.tabChannel.Controls.Add(Me.tabCH05)
        Me.tabChannel.Controls.Add(Me.tabCH06)
        Me.tabChannel.Controls.Add(Me.tabCH07)
        Me.tabChannel.Controls.Add(Me.tabCH08)
        Me.tabChannel.Controls.Add(Me.tabCH09)
        Me.tabChannel.Controls.Add(Me.tabCH10)
        Me.tabChannel.Controls.Add(Me.tabCH11)
        Me.tabChannel.Controls.Add(Me.tabCH12)
        Me.tabChannel.Controls.Add(Me.tabCH13)
        Me.tabChannel.Controls.Add(Me.tabCH14)
        Me.tabChannel.Controls.Add(Me.tabCH15)
        Me.tabChannel.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabChannel.Location = New System.Drawing.Point(12, 421)
        Me.tabChannel.Name = "tabChannel"
        Me.tabChannel.SelectedIndex = 0
        Me.tabChannel.Size = New System.Drawing.Size(927, 182)
        Me.tabChannel.TabIndex = 76
        '
        'tabCH00
        '
        Me.tabCH00.Controls.Add(Me.rtfMML00)
        Me.tabCH00.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabCH00.Location = New System.Drawing.Point(4, 24)
        Me.tabCH00.Name = "tabCH00"
        Me.tabCH00.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCH00.Size = New System.Drawing.Size(919, 154)
        Me.tabCH00.TabIndex = 0
        Me.tabCH00.Text = "Ch 1"
        Me.tabCH00.UseVisualStyleBackColor = True
        '
        'tabCH01
        '
        Me.tabCH01.Controls.Add(Me.rtfMML01)
        Me.tabCH01.Location = New System.Drawing.Point(4, 24)
        Me.tabCH01.Name = "tabCH01"
        Me.tabCH01.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCH01.Size = New System.Drawing.Size(919, 154)
        Me.tabCH01.TabIndex = 1
        Me.tabCH01.Text = "Ch 2"
        Me.tabCH01.UseVisualStyleBackColor = True
        '
        'rtfMML01
        '
        Me.rtfMML01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfMML01.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfMML01.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.rtfMML01.Location = New System.Drawing.Point(3, 3)
        Me.rtfMML01.Name = "rtfMML01"
        Me.rtfMML01.Size = New System.Drawing.Size(913, 148)
        Me.rtfMML01.TabIndex = 45
        Me.rtfMML01.Text = ""
        '
        'tabCH02
        '
        Me.tabCH02.Controls.Add(Me.rtfMML02)
        Me.tabCH02.Location = New System.Drawing.Point(4, 24)
        Me.tabCH02.Name = "tabCH02"
        Me.tabCH02.Size = New System.Drawing.Size(919, 154)
        Me.tabCH02.TabIndex = 2
        Me.tabCH02.Text = "Ch 3"
        Me.tabCH02.UseVisualStyleBackColor = True
        '
        'rtfMML02
        '
        Me.rtfMML02.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfMML02.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfMML02.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.rtfMML02.Location = New System.Drawing.Point(0, 0)
        Me.rtfMML02.Name = "rtfMML02"
        Me.rtfMML02.Size = New System.Drawing.Size(919, 154)
        Me.rtfMML02.TabIndex = 45
        Me.rtfMML02.Text = ""
        '
        'tabCH03
        '
        Me.tabCH03.Controls.Add(Me.rtfMML03)
        Me.tabCH03.Location = New System.Drawing.Point(4, 24)
        Me.tabCH03.Name = "tabCH03"
        Me.tabCH03.Size = New System.Drawing.Size(919, 154)
        Me.tabCH03.TabIndex = 3
        Me.tabCH03.Text = "Ch 4"
        Me.tabCH03.UseVisualStyleBackColor = True
        '
        'rtfMML03
        '
        Me.rtfMML03.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfMML03.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfMML03.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.rtfMML03.Location = New System.Drawing.Point(0, 0)
        Me.rtfMML03.Name = "rtfMML03"
        Me.rtfMML03.Size = New System.Drawing.Size(919, 154)
        Me.rtfMML03.TabIndex = 45
        Me.rtfMML03.Text = ""
        '
        'tabCH04
        '
        Me.tabCH04.Controls.Add(Me.rtfMML04)
        Me.tabCH04.Location = New System.Drawing.Point(4, 24)
        Me.tabCH04.Name = "tabCH04"
        Me.tabCH04.Size = New System.Drawing.Size(919, 154)
        Me.tabCH04.TabIndex = 4
        Me.tabCH04.Text = "Ch 5"
        Me.tabCH04.UseVisualStyleBackColor = True
        '
        'rtfMML04
        '
        Me.rtfMML04.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfMML04.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfMML04.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.rtfMML04.Location = New System.Drawing.Point(0, 0)
        Me.rtfMML04.Name = "rtfMML04"
        Me.rtfMML04.Size = New System.Drawing.Size(919, 154)
        Me.rtfMML04.TabIndex = 45
        Me.rtfMML04.Text = ""
        '
        'tabCH05
        '
        Me.tabCH05.Controls.Add(Me.rtfMML05)
        Me.tabCH05.Location = New System.Drawing.Point(4, 24)
        Me.tabCH05.Name = "tabCH05"
        Me.tabCH05.Size = New System.Drawing.Size(919, 154)
        Me.tabCH05.TabIndex = 5
        Me.tabCH05.Text = "Ch 6"
        Me.tabCH05.UseVisualStyleBackColor = True
        '
        'rtfMML05
        '
        Me.rtfMML05.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfMML05.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfMML05.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.rtfMML05.Location = New System.Drawing.Point(0, 0)
        Me.rtfMML05.Name = "rtfMML05"
        Me.rtfMML05.Size = New System.Drawing.Size(919, 154)
        Me.rtfMML05.TabIndex = 45
        Me.rtfMML05.Text = ""
        '
        'tabCH06
        '
        Me.tabCH06.Controls.Add(Me.rtfMML06)
        Me.tabCH06.Location = New System.Drawing.Point(4, 24)
        Me.tabCH06.Name = "tabCH06"
        Me.tabCH06.Size = New System.Drawing.Size(919, 154)
        Me.tabCH06.TabIndex = 6
        Me.tabCH06.Text = "Ch 7"
        Me.tabCH06.UseVisualStyleBackColor = True
        '
        'rtfMML06
        '
        Me.rtfMML06.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfMML06.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfMML06.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.rtfMML06.Location = New System.Drawing.Point(0, 0)
        Me.rtfMML06.Name = "rtfMML06"
        Me.rtfMML06.Size = New System.Drawing.Size(919, 154)
        Me.rtfMML06.TabIndex = 45
        Me.rtfMML06.Text = ""
        '
        'tabCH07
        '
        Me.tabCH07.Controls.Add(Me.rtfMML07)
        Me.tabCH07.Location = New System.Drawing.Point(4, 24)
        Me.tabCH07.Name = "tabCH07"
        Me.tabCH07.Size = New System.Drawing.Size(919, 154)
        Me.tabCH07.TabIndex = 7
        Me.tabCH07.Text = "Ch 8"
        Me.tabCH07.UseVisualStyleBackColor = True
        '
        'rtfMML07
        '
        Me.rtfMML07.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfMML07.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfMML07.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.rtfMML07.Location = New System.Drawing.Point(0, 0)
        Me.rtfMML07.Name = "rtfMML07"
        Me.rtfMML07.Size = New System.Drawing.Size(919, 154)
        Me.rtfMML07.TabIndex = 45
        Me.rtfMML07.Text = ""
        '
        'tabCH08
        '
        Me.tabCH08.Controls.Add(Me.rtfMML08)
        Me.tabCH08.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabCH08.Location = New System.Drawing.Point(4, 24)
        Me.tabCH08.Name = "tabCH08"
        Me.tabCH08.Size = New System.Drawing.Size(919, 154)
        Me.tabCH08.TabIndex = 8
        Me.tabCH08.Text = "Ch 9"
        Me.tabCH08.UseVisualStyleBackColor = True
        '
        'rtfMML08
        '
        Me.rtfMML08.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfMML08.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfMML08.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.rtfMML08.Location = New System.Drawing.Point(0, 0)
        Me.rtfMML08.Name = "rtfMML08"
        Me.rtfMML08.Size = New System.Drawing.Size(919, 154)
        Me.rtfMML08.TabIndex = 45
        Me.rtfMML08.Text = ""
        '
        'tabCH09
        '
        Me.tabCH09.Controls.Add(Me.rtfMML09)
        Me.tabCH09.Location = New System.Drawing.Point(4, 24)
        Me.tabCH09.Name = "tabCH09"
        Me.tabCH09.Size = New System.Drawing.Size(919, 154)
        Me.tabCH09.TabIndex = 9
        Me.tabCH09.Text = "Ch 10"
        Me.tabCH09.UseVisualStyleBackColor = True
        '
        'rtfMML09
        '
        Me.rtfMML09.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfMML09.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfMML09.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.rtfMML09.Location = New System.Drawing.Point(0, 0)
        Me.rtfMML09.Name = "rtfMML09"
        Me.rtfMML09.Size = New System.Drawing.Size(919, 154)
        Me.rtfMML09.TabIndex = 45
        Me.rtfMML09.Text = ""
        '
        'tabCH10
        '
        Me.tabCH10.Controls.Add(Me.rtfMML10)
        Me.tabCH10.Location = New System.Drawing.Point(4, 24)
        Me.tabCH10.Name = "tabCH10"
        Me.tabCH10.Size = New System.Drawing.Size(919, 154)
        Me.tabCH10.TabIndex = 10
        Me.tabCH10.Text = "Ch 11"
        Me.tabCH10.UseVisualStyleBackColor = True
        '
        'rtfMML10
        '
        Me.rtfMML10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfMML10.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfMML10.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.rtfMML10.Location = New System.Drawing.Point(0, 0)
        Me.rtfMML10.Name = "rtfMML10"
        Me.rtfMML10.Size = New System.Drawing.Size(919, 154)
        Me.rtfMML10.TabIndex = 45
        Me.rtfMML10.Text = ""
        '
        'tabCH11
        '
        Me.tabCH11.Controls.Add(Me.rtfMML11)
        Me.tabCH11.Location = New System.Drawing.Point(4, 24)
        Me.tabCH11.Name = "tabCH11"
        Me.tabCH11.Size = New System.Drawing.Size(919, 154)
        Me.tabCH11.TabIndex = 11
        Me.tabCH11.Text = "Ch 12"
        Me.tabCH11.UseVisualStyleBackColor = True
        '
        'rtfMML11
        '
        Me.rtfMML11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfMML11.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfMML11.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.rtfMML11.Location = New System.Drawing.Point(0, 0)
        Me.rtfMML11.Name = "rtfMML11"
        Me.rtfMML11.Size = New System.Drawing.Size(919, 154)
        Me.rtfMML11.TabIndex = 45
        Me.rtfMML11.Text = ""
        '
        'tabCH12
        '
        Me.tabCH12.Controls.Add(Me.rtfMML12)
        Me.tabCH12.Location = New System.Drawing.Point(4, 24)
        Me.tabCH12.Name = "tabCH12"
        Me.tabCH12.Size = New System.Drawing.Size(919, 154)
        Me.tabCH12.TabIndex = 12
        Me.tabCH12.Text = "Ch 13"
        Me.tabCH12.UseVisualStyleBackColor = True
        '
        'rtfMML12
        '
        Me.rtfMML12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfMML12.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfMML12.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.rtfMML12.Location = New System.Drawing.Point(0, 0)
        Me.rtfMML12.Name = "rtfMML12"
        Me.rtfMML12.Size = New System.Drawing.Size(919, 154)
        Me.rtfMML12.TabIndex = 45
        Me.rtfMML12.Text = ""
        '
        'tabCH13
        '
        Me.tabCH13.Controls.Add(Me.rtfMML13)
        Me.tabCH13.Location = New System.Drawing.Point(4, 24)
        Me.tabCH13.Name = "tabCH13"
        Me.tabCH13.Size = New System.Drawing.Size(919, 154)
        Me.tabCH13.TabIndex = 13
        Me.tabCH13.Text = "Ch 14"
        Me.tabCH13.UseVisualStyleBackColor = True
        '
        'rtfMML13
        '
        Me.rtfMML13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfMML13.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfMML13.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.rtfMML13.Location = New System.Drawing.Point(0, 0)
        Me.rtfMML13.Name = "rtfMML13"
        Me.rtfMML13.Size = New System.Drawing.Size(919, 154)
        Me.rtfMML13.TabIndex = 45
        Me.rtfMML13.Text = ""
        '
        'tabCH14
        '
        Me.tabCH14.Controls.Add(Me.rtfMML14)
        Me.tabCH14.Location = New System.Drawing.Point(4, 24)
        Me.tabCH14.Name = "tabCH14"
        Me.tabCH14.Size = New System.Drawing.Size(919, 154)
        Me.tabCH14.TabIndex = 14
        Me.tabCH14.Text = "Ch 15"
        Me.tabCH14.UseVisualStyleBackColor = True
        '
        'rtfMML14
        '
        Me.rtfMML14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfMML14.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfMML14.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.rtfMML14.Location = New System.Drawing.Point(0, 0)
        Me.rtfMML14.Name = "rtfMML14"
        Me.rtfMML14.Size = New System.Drawing.Size(919, 154)
        Me.rtfMML14.TabIndex = 45
        Me.rtfMML14.Text = ""
        '
        'tabCH15
        '
        Me.tabCH15.Controls.Add(Me.rtfMML15)
        Me.tabCH15.Location = New System.Drawing.Point(4, 24)
        Me.tabCH15.Name = "tabCH15"
        Me.tabCH15.Size = New System.Drawing.Size(919, 154)
        Me.tabCH15.TabIndex = 15
        Me.tabCH15.Text = "Ch 16"
        Me.tabCH15.UseVisualStyleBackColor = True
        '
        'rtfMML15
        '
        Me.rtfMML15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfMML15.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfMML15.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.rtfMML15.Location = New System.Drawing.Point(0, 0)
        Me.rtfMML15.Name = "rtfMML15"
        Me.rtfMML15.Size = New System.Drawing.Size(919, 154)
        Me.rtfMML15.TabIndex = 45
        Me.rtfMML15.Text = ""
        '
        'chkChannel02
        '
        Me.chkChannel02.AutoSize = True
        Me.chkChannel02.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChannel02.Location = New System.Drawing.Point(180, 17)
        Me.chkChannel02.Name = "chkChannel02"
        Me.chkChannel02.Size = New System.Drawing.Size(52, 19)
        Me.chkChannel02.TabIndex = 79
        Me.chkChannel02.Text = "Ch 3"
        Me.chkChannel02.UseVisualStyleBackColor = True
        '
        'chkChannel01
        '
        Me.chkChannel01.AutoSize = True
        Me.chkChannel01.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChannel01.Location = New System.Drawing.Point(122, 17)
        Me.chkChannel01.Name = "chkChannel01"
        Me.chkChannel01.Size = New System.Drawing.Size(52, 19)
        Me.chkChannel01.TabIndex = 78
        Me.chkChannel01.Text = "Ch 2"
        Me.chkChannel01.UseVisualStyleBackColor = True
        '
        'chkChannel00
        '
        Me.chkChannel00.AutoSize = True
        Me.chkChannel00.Checked = True
        Me.chkChannel00.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChannel00.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChannel00.Location = New System.Drawing.Point(64, 17)
        Me.chkChannel00.Name = "chkChannel00"
        Me.chkChannel00.Size = New System.Drawing.Size(52, 19)
        Me.chkChannel00.TabIndex = 77
        Me.chkChannel00.Text = "Ch 1"
        Me.chkChannel00.UseVisualStyleBackColor = True
        '
        'chkChannel05
        '
        Me.chkChannel05.AutoSize = True
        Me.chkChannel05.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChannel05.Location = New System.Drawing.Point(354, 17)
        Me.chkChannel05.Name = "chkChannel05"
        Me.chkChannel05.Size = New System.Drawing.Size(52, 19)
        Me.chkChannel05.TabIndex = 82
        Me.chkChannel05.Text = "Ch 6"
        Me.chkChannel05.UseVisualStyleBackColor = True
        '
        'chkChannel04
        '
        Me.chkChannel04.AutoSize = True
        Me.chkChannel04.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChannel04.Location = New System.Drawing.Point(296, 17)
        Me.chkChannel04.Name = "chkChannel04"
        Me.chkChannel04.Size = New System.Drawing.Size(52, 19)
        Me.chkChannel04.TabIndex = 81
        Me.chkChannel04.Text = "Ch 5"
        Me.chkChannel04.UseVisualStyleBackColor = True
        '
        'chkChannel03
        '
        Me.chkChannel03.AutoSize = True
        Me.chkChannel03.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChannel03.Location = New System.Drawing.Point(238, 17)
        Me.chkChannel03.Name = "chkChannel03"
        Me.chkChannel03.Size = New System.Drawing.Size(52, 19)
        Me.chkChannel03.TabIndex = 80
        Me.chkChannel03.Text = "Ch 4"
        Me.chkChannel03.UseVisualStyleBackColor = True
        '
        'chkChannel10
        '
        Me.chkChannel10.AutoSize = True
        Me.chkChannel10.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChannel10.Location = New System.Drawing.Point(644, 17)
        Me.chkChannel10.Name = "chkChannel10"
        Me.chkChannel10.Size = New System.Drawing.Size(59, 19)
        Me.chkChannel10.TabIndex = 87
        Me.chkChannel10.Text = "Ch 11"
        Me.chkChannel10.UseVisualStyleBackColor = True
        '
        'chkChannel09
        '
        Me.chkChannel09.AutoSize = True
        Me.chkChannel09.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChannel09.Location = New System.Drawing.Point(586, 17)
        Me.chkChannel09.Name = "chkChannel09"
        Me.chkChannel09.Size = New System.Drawing.Size(59, 19)
        Me.chkChannel09.TabIndex = 86
        Me.chkChannel09.Text = "Ch 10"
        Me.chkChannel09.UseVisualStyleBackColor = True
        '
        'chkChannel08
        '
        Me.chkChannel08.AutoSize = True
        Me.chkChannel08.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChannel08.Location = New System.Drawing.Point(528, 17)
        Me.chkChannel08.Name = "chkChannel08"
        Me.chkChannel08.Size = New System.Drawing.Size(52, 19)
        Me.chkChannel08.TabIndex = 85
        Me.chkChannel08.Text = "Ch 9"
        Me.chkChannel08.UseVisualStyleBackColor = True
        '
        'chkChannel07
        '
        Me.chkChannel07.AutoSize = True
        Me.chkChannel07.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChannel07.Location = New System.Drawing.Point(470, 17)
        Me.chkChannel07.Name = "chkChannel07"
        Me.chkChannel07.Size = New System.Drawing.Size(52, 19)
        Me.chkChannel07.TabIndex = 84
        Me.chkChannel07.Text = "Ch 8"
        Me.chkChannel07.UseVisualStyleBackColor = True
        '
        'chkChannel06
        '
        Me.chkChannel06.AutoSize = True
        Me.chkChannel06.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChannel06.Location = New System.Drawing.Point(412, 17)
        Me.chkChannel06.Name = "chkChannel06"
        Me.chkChannel06.Size = New System.Drawing.Size(52, 19)
        Me.chkChannel06.TabIndex = 83
        Me.chkChannel06.Text = "Ch 7"
        Me.chkChannel06.UseVisualStyleBackColor = True
        '
        'chkChannel15
        '
        Me.chkChannel15.AutoSize = True
        Me.chkChannel15.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChannel15.Location = New System.Drawing.Point(934, 17)
        Me.chkChannel15.Name = "chkChannel15"
        Me.chkChannel15.Size = New System.Drawing.Size(59, 19)
        Me.chkChannel15.TabIndex = 92
        Me.chkChannel15.Text = "Ch 16"
        Me.chkChannel15.UseVisualStyleBackColor = True
        '
        'chkChannel14
        '
        Me.chkChannel14.AutoSize = True
        Me.chkChannel14.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChannel14.Location = New System.Drawing.Point(876, 17)
        Me.chkChannel14.Name = "chkChannel14"
        Me.chkChannel14.Size = New System.Drawing.Size(59, 19)
        Me.chkChannel14.TabIndex = 91
        Me.chkChannel14.Text = "Ch 15"
        Me.chkChannel14.UseVisualStyleBackColor = True
        '
        'chkChannel13
        '
        Me.chkChannel13.AutoSize = True
        Me.chkChannel13.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChannel13.Location = New System.Drawing.Point(818, 17)
        Me.chkChannel13.Name = "chkChannel13"
        Me.chkChannel13.Size = New System.Drawing.Size(59, 19)
        Me.chkChannel13.TabIndex = 90
        Me.chkChannel13.Text = "Ch 14"
        Me.chkChannel13.UseVisualStyleBackColor = True
        '
        'chkChannel12
        '
        Me.chkChannel12.AutoSize = True
        Me.chkChannel12.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChannel12.Location = New System.Drawing.Point(760, 17)
        Me.chkChannel12.Name = "chkChannel12"
        Me.chkChannel12.Size = New System.Drawing.Size(59, 19)
        Me.chkChannel12.TabIndex = 89
        Me.chkChannel12.Text = "Ch 13"
        Me.chkChannel12.UseVisualStyleBackColor = True
        '
        'chkChannel11
        '
        Me.chkChannel11.AutoSize = True
        Me.chkChannel11.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChannel11.Location = New System.Drawing.Point(702, 17)
        Me.chkChannel11.Name = "chkChannel11"
        Me.chkChannel11.Size = New System.Drawing.Size(59, 19)
        Me.chkChannel11.TabIndex = 88
        Me.chkChannel11.Text = "Ch 12"
        Me.chkChannel11.UseVisualStyleBackColor = True
        '
        'grpNote
        '
        Me.grpNote.Controls.Add(Me.chkChannel00)
        Me.grpNote.Controls.Add(Me.chkChannel01)
        Me.grpNote.Controls.Add(Me.chkChannel15)
        Me.grpNote.Controls.Add(Me.chkChannel02)
        Me.grpNote.Controls.Add(Me.chkChannel14)
        Me.grpNote.Controls.Add(Me.chkChannel03)
        Me.grpNote.Controls.Add(Me.chkChannel13)
        Me.grpNote.Controls.Add(Me.chkChannel04)
        Me.grpNote.Controls.Add(Me.chkChannel12)
        Me.grpNote.Controls.Add(Me.chkChannel05)
        Me.grpNote.Controls.Add(Me.chkChannel11)
        Me.grpNote.Controls.Add(Me.chkChannel06)
        Me.grpNote.Controls.Add(Me.chkChannel10)
        Me.grpNote.Controls.Add(Me.chkChannel07)
        Me.grpNote.Controls.Add(Me.chkChannel09)
        Me.grpNote.Controls.Add(Me.chkChannel08)
        Me.grpNote.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpNote.Location = New System.Drawing.Point(12, 604)
        Me.grpNote.Name = "grpNote"
        Me.grpNote.Size = New System.Drawing.Size(1052, 44)
        Me.grpNote.TabIndex = 93
        Me.grpNote.TabStop = False
        Me.grpNote.Text = "PLAY CHANNEL"
        '
        'grpChord
        '
        Me.grpChord.Controls.Add(Me.chkChord00)
        Me.grpChord.Controls.Add(Me.chkChord01)
        Me.grpChord.Controls.Add(Me.chkChord15)
        Me.grpChord.Controls.Add(Me.chkChord02)
        Me.grpChord.Controls.Add(Me.chkChord14)
        Me.grpChord.Controls.Add(Me.chkChord03)
        Me.grpChord.Controls.Add(Me.chkChord13)
        Me.grpChord.Controls.Add(Me.chkChord04)
        Me.grpChord.Controls.Add(Me.chkChord12)
        Me.grpChord.Controls.Add(Me.chkChord05)
        Me.grpChord.Controls.Add(Me.chkChord11)
        Me.grpChord.Controls.Add(Me.chkChord06)
        Me.grpChord.Controls.Add(Me.chkChord10)
        Me.grpChord.Controls.Add(Me.chkChord07)
        Me.grpChord.Controls.Add(Me.chkChord09)
        Me.grpChord.Controls.Add(Me.chkChord08)
        Me.grpChord.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpChord.Location = New System.Drawing.Point(12, 650)
        Me.grpChord.Name = "grpChord"
        Me.grpChord.Size = New System.Drawing.Size(1052, 44)
        Me.grpChord.TabIndex = 94
        Me.grpChord.TabStop = False
        Me.grpChord.Text = "CHORD CHANNEL"
        '
        'chkChord00
        '
        Me.chkChord00.AutoSize = True
        Me.chkChord00.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChord00.Location = New System.Drawing.Point(64, 17)
        Me.chkChord00.Name = "chkChord00"
        Me.chkChord00.Size = New System.Drawing.Size(52, 19)
        Me.chkChord00.TabIndex = 77
        Me.chkChord00.Text = "Ch 1"
        Me.chkChord00.UseVisualStyleBackColor = True
        '
        'chkChord01
        '
        Me.chkChord01.AutoSize = True
        Me.chkChord01.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChord01.Location = New System.Drawing.Point(122, 17)
        Me.chkChord01.Name = "chkChord01"
        Me.chkChord01.Size = New System.Drawing.Size(52, 19)
        Me.chkChord01.TabIndex = 78
        Me.chkChord01.Text = "Ch 2"
        Me.chkChord01.UseVisualStyleBackColor = True
        '
        'chkChord15
        '
        Me.chkChord15.AutoSize = True
        Me.chkChord15.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChord15.Location = New System.Drawing.Point(934, 17)
        Me.chkChord15.Name = "chkChord15"
        Me.chkChord15.Size = New System.Drawing.Size(59, 19)
        Me.chkChord15.TabIndex = 92
        Me.chkChord15.Text = "Ch 16"
        Me.chkChord15.UseVisualStyleBackColor = True
        '
        'chkChord02
        '
        Me.chkChord02.AutoSize = True
        Me.chkChord02.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChord02.Location = New System.Drawing.Point(180, 17)
        Me.chkChord02.Name = "chkChord02"
        Me.chkChord02.Size = New System.Drawing.Size(52, 19)
        Me.chkChord02.TabIndex = 79
        Me.chkChord02.Text = "Ch 3"
        Me.chkChord02.UseVisualStyleBackColor = True
        '
        'chkChord14
        '
        Me.chkChord14.AutoSize = True
        Me.chkChord14.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChord14.Location = New System.Drawing.Point(876, 17)
        Me.chkChord14.Name = "chkChord14"
        Me.chkChord14.Size = New System.Drawing.Size(59, 19)
        Me.chkChord14.TabIndex = 91
        Me.chkChord14.Text = "Ch 15"
        Me.chkChord14.UseVisualStyleBackColor = True
        '
        'chkChord03
        '
        Me.chkChord03.AutoSize = True
        Me.chkChord03.Checked = True
        Me.chkChord03.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChord03.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChord03.Location = New System.Drawing.Point(238, 17)
        Me.chkChord03.Name = "chkChord03"
        Me.chkChord03.Size = New System.Drawing.Size(52, 19)
        Me.chkChord03.TabIndex = 80
        Me.chkChord03.Text = "Ch 4"
        Me.chkChord03.UseVisualStyleBackColor = True
        '
        'chkChord13
        '
        Me.chkChord13.AutoSize = True
        Me.chkChord13.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChord13.Location = New System.Drawing.Point(818, 17)
        Me.chkChord13.Name = "chkChord13"
        Me.chkChord13.Size = New System.Drawing.Size(59, 19)
        Me.chkChord13.TabIndex = 90
        Me.chkChord13.Text = "Ch 14"
        Me.chkChord13.UseVisualStyleBackColor = True
        '
        'chkChord04
        '
        Me.chkChord04.AutoSize = True
        Me.chkChord04.Checked = True
        Me.chkChord04.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChord04.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChord04.Location = New System.Drawing.Point(296, 17)
        Me.chkChord04.Name = "chkChord04"
        Me.chkChord04.Size = New System.Drawing.Size(52, 19)
        Me.chkChord04.TabIndex = 81
        Me.chkChord04.Text = "Ch 5"
        Me.chkChord04.UseVisualStyleBackColor = True
        '
        'chkChord12
        '
        Me.chkChord12.AutoSize = True
        Me.chkChord12.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChord12.Location = New System.Drawing.Point(760, 17)
        Me.chkChord12.Name = "chkChord12"
        Me.chkChord12.Size = New System.Drawing.Size(59, 19)
        Me.chkChord12.TabIndex = 89
        Me.chkChord12.Text = "Ch 13"
        Me.chkChord12.UseVisualStyleBackColor = True
        '
        'chkChord05
        '
        Me.chkChord05.AutoSize = True
        Me.chkChord05.Checked = True
        Me.chkChord05.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChord05.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChord05.Location = New System.Drawing.Point(354, 17)
        Me.chkChord05.Name = "chkChord05"
        Me.chkChord05.Size = New System.Drawing.Size(52, 19)
        Me.chkChord05.TabIndex = 82
        Me.chkChord05.Text = "Ch 6"
        Me.chkChord05.UseVisualStyleBackColor = True
        '
        'chkChord11
        '
        Me.chkChord11.AutoSize = True
        Me.chkChord11.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChord11.Location = New System.Drawing.Point(702, 17)
        Me.chkChord11.Name = "chkChord11"
        Me.chkChord11.Size = New System.Drawing.Size(59, 19)
        Me.chkChord11.TabIndex = 88
        Me.chkChord11.Text = "Ch 12"
        Me.chkChord11.UseVisualStyleBackColor = True
        '
        'chkChord06
        '
        Me.chkChord06.AutoSize = True
        Me.chkChord06.Checked = True
        Me.chkChord06.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChord06.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChord06.Location = New System.Drawing.Point(412, 17)
        Me.chkChord06.Name = "chkChord06"
        Me.chkChord06.Size = New System.Drawing.Size(52, 19)
        Me.chkChord06.TabIndex = 83
        Me.chkChord06.Text = "Ch 7"
        Me.chkChord06.UseVisualStyleBackColor = True
        '
        'chkChord10
        '
        Me.chkChord10.AutoSize = True
        Me.chkChord10.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChord10.Location = New System.Drawing.Point(644, 17)
        Me.chkChord10.Name = "chkChord10"
        Me.chkChord10.Size = New System.Drawing.Size(59, 19)
        Me.chkChord10.TabIndex = 87
        Me.chkChord10.Text = "Ch 11"
        Me.chkChord10.UseVisualStyleBackColor = True
        '
        'chkChord07
        '
        Me.chkChord07.AutoSize = True
        Me.chkChord07.Checked = True
        Me.chkChord07.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkChord07.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChord07.Location = New System.Drawing.Point(470, 17)
        Me.chkChord07.Name = "chkChord07"
        Me.chkChord07.Size = New System.Drawing.Size(52, 19)
        Me.chkChord07.TabIndex = 84
        Me.chkChord07.Text = "Ch 8"
        Me.chkChord07.UseVisualStyleBackColor = True
        '
        'chkChord09
        '
        Me.chkChord09.AutoSize = True
        Me.chkChord09.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChord09.Location = New System.Drawing.Point(586, 17)
        Me.chkChord09.Name = "chkChord09"
        Me.chkChord09.Size = New System.Drawing.Size(59, 19)
        Me.chkChord09.TabIndex = 86
        Me.chkChord09.Text = "Ch 10"
        Me.chkChord09.UseVisualStyleBackColor = True
        '
        'chkChord08
        '
        Me.chkChord08.AutoSize = True
        Me.chkChord08.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChord08.Location = New System.Drawing.Point(528, 17)
        Me.chkChord08.Name = "chkChord08"
        Me.chkChord08.Size = New System.Drawing.Size(52, 19)
        Me.chkChord08.TabIndex = 85
        Me.chkChord08.Text = "Ch 9"
        Me.chkChord08.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.Location = New System.Drawing.Point(13, 58)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(178, 29)
        Me.btnNew.TabIndex = 95
        Me.btnNew.Text = "New Score"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'grpTie
        '
        Me.grpTie.Controls.Add(Me.btnTie)
        Me.grpTie.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTie.Location = New System.Drawing.Point(1009, 136)
        Me.grpTie.Name = "grpTie"
        Me.grpTie.Size = New System.Drawing.Size(52, 93)
        Me.grpTie.TabIndex = 96
        Me.grpTie.TabStop = False
        Me.grpTie.Text = "TIE"
        '
        'btnTie
        '
        Me.btnTie.BackColor = System.Drawing.Color.White
        Me.btnTie.Image = CType(resources.GetObject("btnTie.Image"), System.Drawing.Image)
        Me.btnTie.Location = New System.Drawing.Point(5, 21)
        Me.btnTie.Name = "btnTie"
        Me.btnTie.Size = New System.Drawing.Size(43, 66)
        Me.btnTie.TabIndex = 0
        Me.btnTie.UseVisualStyleBackColor = False
        '
        'pnlFiveLines
        '
        Me.pnlFiveLines.BackColor = System.Drawing.Color.White
        Me.pnlFiveLines.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFiveLines.Controls.Add(Me.btnDoubleFlat)
        Me.pnlFiveLines.Controls.Add(Me.btnDoubleSharp)
        Me.pnlFiveLines.Controls.Add(Me.btnNatural)
        Me.pnlFiveLines.Controls.Add(Me.btnFlat)
        Me.pnlFiveLines.Controls.Add(Me.btnSharp)
        Me.pnlFiveLines.Controls.Add(Me.btnKeys)
        Me.pnlFiveLines.Controls.Add(Me.pnlInput)
        Me.pnlFiveLines.Location = New System.Drawing.Point(12, 235)
        Me.pnlFiveLines.Name = "pnlFiveLines"
        Me.pnlFiveLines.Size = New System.Drawing.Size(1051, 180)
        Me.pnlFiveLines.TabIndex = 97
        Me.pnlFiveLines.Visible = False
        '
        'btnDoubleFlat
        '
        Me.btnDoubleFlat.Image = CType(resources.GetObject("btnDoubleFlat.Image"), System.Drawing.Image)
        Me.btnDoubleFlat.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDoubleFlat.Location = New System.Drawing.Point(792, 58)
        Me.btnDoubleFlat.Name = "btnDoubleFlat"
        Me.btnDoubleFlat.Size = New System.Drawing.Size(38, 66)
        Me.btnDoubleFlat.TabIndex = 104
        Me.btnDoubleFlat.UseVisualStyleBackColor = True
        '
        'btnDoubleSharp
        '
        Me.btnDoubleSharp.Image = CType(resources.GetObject("btnDoubleSharp.Image"), System.Drawing.Image)
        Me.btnDoubleSharp.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDoubleSharp.Location = New System.Drawing.Point(748, 58)
        Me.btnDoubleSharp.Name = "btnDoubleSharp"
        Me.btnDoubleSharp.Size = New System.Drawing.Size(38, 66)
        Me.btnDoubleSharp.TabIndex = 103
        Me.btnDoubleSharp.UseVisualStyleBackColor = True
        '
        'btnNatural
        '
        Me.btnNatural.Image = CType(resources.GetObject("btnNatural.Image"), System.Drawing.Image)
        Me.btnNatural.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNatural.Location = New System.Drawing.Point(701, 58)
        Me.btnNatural.Name = "btnNatural"
        Me.btnNatural.Size = New System.Drawing.Size(38, 66)
        Me.btnNatural.TabIndex = 102
        Me.btnNatural.UseVisualStyleBackColor = True
        '
        'btnFlat
        '
        Me.btnFlat.Image = CType(resources.GetObject("btnFlat.Image"), System.Drawing.Image)
        Me.btnFlat.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnFlat.Location = New System.Drawing.Point(650, 58)
        Me.btnFlat.Name = "btnFlat"
        Me.btnFlat.Size = New System.Drawing.Size(38, 66)
        Me.btnFlat.TabIndex = 101
        Me.btnFlat.UseVisualStyleBackColor = True
        '
        'btnSharp
        '
        Me.btnSharp.Image = CType(resources.GetObject("btnSharp.Image"), System.Drawing.Image)
        Me.btnSharp.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSharp.Location = New System.Drawing.Point(606, 58)
        Me.btnSharp.Name = "btnSharp"
        Me.btnSharp.Size = New System.Drawing.Size(38, 66)
        Me.btnSharp.TabIndex = 100
        Me.btnSharp.UseVisualStyleBackColor = True
        '
        'btnKeys
        '
        Me.btnKeys.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKeys.Location = New System.Drawing.Point(875, 58)
        Me.btnKeys.Name = "btnKeys"
        Me.btnKeys.Size = New System.Drawing.Size(122, 66)
        Me.btnKeys.TabIndex = 99
        Me.btnKeys.Text = "Key List"
        Me.btnKeys.UseVisualStyleBackColor = True
        '
        'pnlInput
        '
        Me.pnlInput.BackgroundImage = CType(resources.GetObject("pnlInput.BackgroundImage"), System.Drawing.Image)
        Me.pnlInput.Controls.Add(Me.picUsedKey)
        Me.pnlInput.Location = New System.Drawing.Point(12, 10)
        Me.pnlInput.Name = "pnlInput"
        Me.pnlInput.Size = New System.Drawing.Size(552, 161)
        Me.pnlInput.TabIndex = 0
        '
        'picUsedKey
        '
        Me.picUsedKey.BackColor = System.Drawing.Color.Transparent
        Me.picUsedKey.Location = New System.Drawing.Point(77, 22)
        Me.picUsedKey.Name = "picUsedKey"
        Me.picUsedKey.Size = New System.Drawing.Size(87, 92)
        Me.picUsedKey.TabIndex = 0
        Me.picUsedKey.TabStop = False
        '
        'pnlKeys
        '
        Me.pnlKeys.BackColor = System.Drawing.Color.White
        Me.pnlKeys.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlKeys.Controls.Add(Me.btnCancel)
        Me.pnlKeys.Controls.Add(Me.picKeys)
        Me.pnlKeys.Location = New System.Drawing.Point(1069, 157)
        Me.pnlKeys.Name = "pnlKeys"
        Me.pnlKeys.Size = New System.Drawing.Size(722, 303)
        Me.pnlKeys.TabIndex = 98
        Me.pnlKeys.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(271, 256)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(178, 37)
        Me.btnCancel.TabIndex = 99
        Me.btnCancel.Text = "CANCEL"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'picKeys
        '
        Me.picKeys.Image = CType(resources.GetObject("picKeys.Image"), System.Drawing.Image)
        Me.picKeys.Location = New System.Drawing.Point(8, 8)
        Me.picKeys.Name = "picKeys"
        Me.picKeys.Size = New System.Drawing.Size(705, 242)
        Me.picKeys.TabIndex = 0
        Me.picKeys.TabStop = False
        '
        'chkNewAll
        '
        Me.chkNewAll.AutoSize = True
        Me.chkNewAll.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNewAll.Location = New System.Drawing.Point(196, 72)
        Me.chkNewAll.Name = "chkNewAll"
        Me.chkNewAll.Size = New System.Drawing.Size(51, 19)
        Me.chkNewAll.TabIndex = 99
        Me.chkNewAll.Text = "ALL"
        Me.chkNewAll.UseVisualStyleBackColor = True
        '
        'mnuEditStaccato
        '
        Me.mnuEditStaccato.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEditStaccato.Name = "mnuEditStaccato"
        Me.mnuEditStaccato.Size = New System.Drawing.Size(403, 22)
        Me.mnuEditStaccato.Text = "スタッカート (&Staccato)"
        '
        'mnuEditStaccatissimo
        '
        Me.mnuEditStaccatissimo.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEditStaccatissimo.Name = "mnuEditStaccatissimo"
        Me.mnuEditStaccatissimo.Size = New System.Drawing.Size(403, 22)
        Me.mnuEditStaccatissimo.Text = "スタッカーティッシモ (Sta&ccatissimo)"
        '
        'mnuEditTrillo
        '
        Me.mnuEditTrillo.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEditTrillo.Name = "mnuEditTrillo"
        Me.mnuEditTrillo.Size = New System.Drawing.Size(403, 22)
        Me.mnuEditTrillo.Text = "トリル【顫音】 (&Trillo)"
        '
        'mnuEditLine1
        '
        Me.mnuEditLine1.Name = "mnuEditLine1"
        Me.mnuEditLine1.Size = New System.Drawing.Size(400, 6)
        '
        'mnuEditMordente
        '
        Me.mnuEditMordente.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEditMordente.Name = "mnuEditMordente"
        Me.mnuEditMordente.Size = New System.Drawing.Size(403, 22)
        Me.mnuEditMordente.Text = "モルデント【漣音】 (&Mordente)"
        '
        'mnuEditPralltriller
        '
        Me.mnuEditPralltriller.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEditPralltriller.Name = "mnuEditPralltriller"
        Me.mnuEditPralltriller.Size = New System.Drawing.Size(403, 22)
        Me.mnuEditPralltriller.Text = "プラルトリラー【転回モルデント】 (&Pralltriller)"
        '
        'mnuEditGruppetto
        '
        Me.mnuEditGruppetto.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEditGruppetto.Name = "mnuEditGruppetto"
        Me.mnuEditGruppetto.Size = New System.Drawing.Size(403, 22)
        Me.mnuEditGruppetto.Text = "グルペット【ターン、回音】 (&Gruppetto)"
        '
        'mnuEditArpeggio
        '
        Me.mnuEditArpeggio.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEditArpeggio.Name = "mnuEditArpeggio"
        Me.mnuEditArpeggio.Size = New System.Drawing.Size(403, 22)
        Me.mnuEditArpeggio.Text = "アルペジオ【分散和音】 (&Arpeggio)"
        '
        'mnuEditGlissando
        '
        Me.mnuEditGlissando.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEditGlissando.Name = "mnuEditGlissando"
        Me.mnuEditGlissando.Size = New System.Drawing.Size(403, 22)
        Me.mnuEditGlissando.Text = "グリッサンド (G&lissando)"
        '
        'mnuEditPortamento
        '
        Me.mnuEditPortamento.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEditPortamento.Name = "mnuEditPortamento"
        Me.mnuEditPortamento.Size = New System.Drawing.Size(403, 22)
        Me.mnuEditPortamento.Text = "ポルタメント (P&ortamento)"
        '
        'mnuEditTremolo
        '
        Me.mnuEditTremolo.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEditTremolo.Name = "mnuEditTremolo"
        Me.mnuEditTremolo.Size = New System.Drawing.Size(403, 22)
        Me.mnuEditTremolo.Text = "トレモロ (T&remolo)"
        '
        'MMLED
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1077, 706)
        Me.Controls.Add(Me.chkNewAll)
        Me.Controls.Add(Me.pnlKeys)
        Me.Controls.Add(Me.lblGateStepTitle)
        Me.Controls.Add(Me.pnlFiveLines)
        Me.Controls.Add(Me.grpIndividualNote)
        Me.Controls.Add(Me.grpTie)
        Me.Controls.Add(Me.picBallB)
        Me.Controls.Add(Me.picBallW)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.grpChord)
        Me.Controls.Add(Me.grpNote)
        Me.Controls.Add(Me.tabChannel)
        Me.Controls.Add(Me.lblLine)
        Me.Controls.Add(Me.grpDot)
        Me.Controls.Add(Me.txtTempo)
        Me.Controls.Add(Me.picTempo)
        Me.Controls.Add(Me.lblTempoTitle)
        Me.Controls.Add(Me.lblOctaveTitle)
        Me.Controls.Add(Me.lblOctave)
        Me.Controls.Add(Me.barOctave)
        Me.Controls.Add(Me.mnuMML)
        Me.Controls.Add(Me.btnChange)
        Me.Controls.Add(Me.grpBaseNote)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.picLogoR)
        Me.Controls.Add(Me.lblGateStep)
        Me.Controls.Add(Me.grpRest)
        Me.Controls.Add(Me.barGateStep)
        Me.Controls.Add(Me.picLogoL)
        Me.Controls.Add(Me.lblVolumeTitle)
        Me.Controls.Add(Me.lblToneTitle)
        Me.Controls.Add(Me.lblVolume)
        Me.Controls.Add(Me.lblTone)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnPlay)
        Me.Controls.Add(Me.barVolume)
        Me.Controls.Add(Me.cboTone)
        Me.Controls.Add(Me.picKeyboard)
        Me.Controls.Add(Me.tabChord)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "MMLED"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "音階を鳴らす♪ - MML Editor"
        Me.grpDot.ResumeLayout(False)
        Me.tabChord.ResumeLayout(False)
        CType(Me.picTempo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.barOctave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuMML.ResumeLayout(False)
        Me.mnuMML.PerformLayout()
        CType(Me.picKeyboard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBaseNote.ResumeLayout(False)
        CType(Me.picLogoR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRest.ResumeLayout(False)
        Me.grpIndividualNote.ResumeLayout(False)
        CType(Me.barGateStep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogoL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.barVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBallW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBallB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabChannel.ResumeLayout(False)
        Me.tabCH00.ResumeLayout(False)
        Me.tabCH01.ResumeLayout(False)
        Me.tabCH02.ResumeLayout(False)
        Me.tabCH03.ResumeLayout(False)
        Me.tabCH04.ResumeLayout(False)
        Me.tabCH05.ResumeLayout(False)
        Me.tabCH06.ResumeLayout(False)
        Me.tabCH07.ResumeLayout(False)
        Me.tabCH08.ResumeLayout(False)
        Me.tabCH09.ResumeLayout(False)
        Me.tabCH10.ResumeLayout(False)
        Me.tabCH11.ResumeLayout(False)
        Me.tabCH12.ResumeLayout(False)
        Me.tabCH13.ResumeLayout(False)
        Me.tabCH14.ResumeLayout(False)
        Me.tabCH15.ResumeLayout(False)
        Me.grpNote.ResumeLayout(False)
        Me.grpNote.PerformLayout()
        Me.grpChord.ResumeLayout(False)
        Me.grpChord.PerformLayout()
        Me.grpTie.ResumeLayout(False)
        Me.pnlFiveLines.ResumeLayout(False)
        Me.pnlInput.ResumeLayout(False)
        CType(Me.picUsedKey, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlKeys.ResumeLayout(False)
        CType(Me.picKeys, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
