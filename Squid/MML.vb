' Plays tunes written as command text (note letters with lengths, rests, octave, tempo, volume,
' instrument and chord commands) through a Windows MIDI output, sending short MIDI messages with
' winmm. The constructor opens one output handle and sixteen background workers, and the Play
' overloads hand a tune text to a worker whose array index is also the MIDI channel the tune plays
' on. Each worker runs ExecMML, which normalizes the text, copies the object's settings into
' locals and walks the text one command at a time. For each note it sends note-on and note-off
' messages and sleeps the worker thread for the note's length. StopAll and Cancel only request
' cancellation, which a tune sees between commands; errors in the text end that tune with a
' message box.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Class MML
    ''' <summary>
    ''' Used only as the starting tempo of 60, at which a quarter note is 1000 ms, matching the
    ''' defaults of Speed, LengG and LengI.
    ''' </summary>
    Private Const KEY_NUM As Integer = 60
    ''' <summary>
    ''' Output handle filled by midiOutOpen in New and shared by all sixteen workers for every
    ''' message they send.
    ''' </summary>
    Private HDL As Integer
    ''' <summary>
    ''' Opens a MIDI output device and writes its handle into the ByRef argument; New calls it once
    ''' with device ID -1 and keeps the handle in HDL.
    ''' </summary>
    <DllImport("winmm.dll", _
    CharSet:=CharSet.Auto)> _
    Private Shared Function midiOutOpen(ByRef hMidiOut As Integer, _
                                        ByVal uDeviceID As Integer, _
                                        ByVal dwCallback As Integer, _
                                        ByVal dwInstance As Integer, _
                                        ByVal dwFlags As Integer) As Integer
    End Function
    ''' <summary>
    ''' Sends one packed message: the status byte sits in the lowest byte, the first data byte above
    ''' it and the second data byte above that. ExecMML builds these values as hex text, so note-on
    ''' for note 60 at velocity 112 on channel 0 is "703C90", that is &amp;H703C90.
    ''' </summary>
    <DllImport("winmm.dll", _
    CharSet:=CharSet.Auto)> _
    Private Shared Function midiOutShortMsg(ByVal hMidiOut As Integer, ByVal dwMsg As Integer) As Integer
    End Function
    <DllImport("winmm.dll", _
    CharSet:=CharSet.Auto)> _
    Private Shared Function midiOutClose(ByVal hMidiOut As Integer) As Integer
    End Function
    ''' <summary>
    ''' Returns the number of MIDI output devices; New treats zero as no usable output and throws.
    ''' </summary>
    <DllImport("winmm.dll", _
    CharSet:=CharSet.Auto)> _
    Private Shared Function midiOutGetNumDevs() As Integer
    End Function
    ''' <summary>
    ''' Sixteen workers, one per MIDI channel: DoWork finds the running worker's index in this array
    ''' and uses it as the channel, so at most one tune runs per channel, and Play refuses a channel
    ''' whose worker is still busy.
    ''' </summary>
    Private bgwPlay(15) As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Milliseconds per quarter note, 60000 / Tempo; ExecMML copies it, and every length number in
    ''' a tune is scaled from it.
    ''' </summary>
    Private Speed As Integer = 1000
    ''' <summary>
    ''' Default length in ms for notes, rests and chords written without a length number; the Tempo
    ''' setter resets it to one quarter note.
    ''' </summary>
    Private LengG As Integer = 1000
    ''' <summary>
    ''' Starting value for the per-note length local in ExecMML; this field itself is not changed.
    ''' </summary>
    Private LengI As Integer = 1000
    ''' <summary>
    ''' Pairs a tune text with the channel it should play on, for the MmlSet overload of Play.
    ''' </summary>
    Public Structure MmlSet
        Public Channel As Integer
        Public MML As String
    End Structure
    ''' <summary>
    ''' Semitone names indexed from C, so the index of a letter is its distance in semitones above
    ''' C: "E" gives 4 and "A" gives 9. The "(" command looks up only plain letters here and applies
    ''' + or - itself.
    ''' </summary>
    Private ScaleChar() As String = {"C", "C+", "D", "D+", "E", "F", "F+", "G", "G+", "A", "A+", "B"}
    ''' <summary>
    ''' Semitone offsets from the C of the current octave, one comma-separated row for the ChordName
    ''' entry at the same index. Rows come in groups of fifteen per root; roots C to F sharp start
    ''' at 0 to 6, while G to B start at -5 to -1, so those chords sit below the octave's C. Each
    ''' row holds three to five offsets, which the "[" command sends to the chord channels in order.
    ''' </summary>
    Private ChordData() As String = _
        {"0,4,7", _
         "0,3,7", _
         "0,4,8", _
         "0,4,7,9", _
         "0,3,7,9", _
         "0,4,7,11", _
         "0,3,7,11", _
         "0,4,7,10", _
         "0,3,7,10", _
         "0,4,8,10", _
         "0,3,6,10", _
         "0,4,7,10,14", _
         "0,3,7,10,14", _
         "0,3,6,9", _
         "0,5,7", _
         "1,5,8", _
         "1,4,8", _
         "1,5,9", _
         "1,5,8,10", _
         "1,4,8,10", _
         "1,5,8,12", _
         "1,4,8,12", _
         "1,5,8,11", _
         "1,4,8,11", _
         "1,5,9,11", _
         "1,4,7,11", _
         "1,5,8,11,15", _
         "1,4,8,11,15", _
         "1,4,7,10", _
         "1,6,8", _
         "2,6,9", _
         "2,5,9", _
         "2,6,10", _
         "2,6,9,11", _
         "2,5,9,11", _
         "2,6,9,13", _
         "2,5,9,13", _
         "2,6,9,12", _
         "2,5,9,12", _
         "2,6,10,12", _
         "2,5,8,12", _
         "2,6,9,12,16", _
         "2,5,9,12,16", _
         "2,5,8,11", _
         "2,7,9", _
         "3,7,10", _
         "3,6,10", _
         "3,7,11", _
         "3,7,10,12", _
         "3,6,10,12", _
         "3,7,10,14", _
         "3,6,10,14", _
         "3,7,10,13", _
         "3,6,10,13", _
         "3,7,11,13", _
         "3,6,9,13", _
         "3,7,10,13,17", _
         "3,6,10,13,17", _
         "3,6,9,12", _
         "3,8,10", _
         "4,8,11", _
         "4,7,11", _
         "4,8,12", _
         "4,8,11,13", _
         "4,7,11,13", _
         "4,8,11,15", _
         "4,7,11,15", _
         "4,8,11,14", _
         "4,7,11,14", _
         "4,8,12,14", _
         "4,7,10,14", _
         "4,8,11,14,18", _
         "4,7,11,14,18", _
         "4,7,10,13", _
         "4,9,11", _
         "5,9,12", _
         "5,8,12", _
         "5,9,13", _
         "5,9,12,14", _
         "5,8,12,14", _
         "5,9,12,16", _
         "5,8,12,16", _
         "5,9,12,15", _
         "5,8,12,15", _
         "5,9,13,15", _
         "5,8,11,15", _
         "5,9,12,15,19", _
         "5,8,12,15,19", _
         "5,8,11,14", _
         "5,10,12", _
         "6,10,13", _
         "6,9,13", _
         "6,10,14", _
         "6,10,13,15", _
         "6,9,13,15", _
         "6,10,13,17", _
         "6,9,13,17", _
         "6,10,13,16", _
         "6,9,13,16", _
         "6,10,14,16", _
         "6,9,12,16", _
         "6,10,13,16,20", _
         "6,9,13,16,20", _
         "6,9,12,15", _
         "6,11,13", _
         "-5,-1,2", _
         "-5,-2,2", _
         "-5,-1,3", _
         "-5,-1,2,4", _
         "-5,-2,2,4", _
         "-5,-1,2,6", _
         "-5,-2,2,6", _
         "-5,-1,2,5", _
         "-5,-2,2,5", _
         "-5,-1,3,5", _
         "-5,-2,1,5", _
         "-5,-1,2,5,9", _
         "-5,-2,2,5,9", _
         "-5,-2,1,4", _
         "-5,0,2", _
         "-4,0,3", _
         "-4,-1,3", _
         "-4,0,4", _
         "-4,0,3,5", _
         "-4,-1,3,5", _
         "-4,0,3,7", _
         "-4,-1,3,7", _
         "-4,0,3,6", _
         "-4,-1,3,6", _
         "-4,0,4,6", _
         "-4,-1,2,6", _
         "-4,0,3,6,10", _
         "-4,-1,3,6,10", _
         "-4,-1,2,5", _
         "-4,1,3", _
         "-3,1,4", _
         "-3,0,4", _
         "-3,1,5", _
         "-3,1,4,6", _
         "-3,0,4,6", _
         "-3,1,4,8", _
         "-3,0,4,8", _
         "-3,1,4,7", _
         "-3,0,4,7", _
         "-3,1,5,7", _
         "-3,0,3,7", _
         "-3,1,4,7,11", _
         "-3,0,4,7,11", _
         "-3,0,3,6", _
         "-3,2,4", _
         "-2,2,5", _
         "-2,1,5", _
         "-2,2,6", _
         "-2,2,5,7", _
         "-2,1,5,7", _
         "-2,2,5,9", _
         "-2,1,5,9", _
         "-2,2,5,8", _
         "-2,1,5,8", _
         "-2,2,6,8", _
         "-2,1,4,8", _
         "-2,2,5,8,12", _
         "-2,1,5,8,12", _
         "-2,1,4,7", _
         "-2,3,5", _
         "-1,3,6", _
         "-1,2,6", _
         "-1,3,7", _
         "-1,3,6,8", _
         "-1,2,6,8", _
         "-1,3,6,10", _
         "-1,2,6,10", _
         "-1,3,6,9", _
         "-1,2,6,9", _
         "-1,3,7,9", _
         "-1,2,5,9", _
         "-1,3,6,9,13", _
         "-1,2,6,9,13", _
         "-1,2,5,8", _
         "-1,4,6"}
    ''' <summary>
    ''' Chord names in the same order as ChordData, twelve roots of fifteen qualities each, 180
    ''' entries. The "[" command matches the bracketed text exactly against these, so roots must use
    ''' the ♭ and ♯ characters written here, for example [E♭m7], not + or -.
    ''' </summary>
    Public Shared ReadOnly ChordName() As String = _
        {"C", "Cm", "Caug", "C6", "Cm6", "CM7", "CmM7", "C7", "Cm7", "Caug7", "Cm7-5", "C9", "Cm9", "Cdim7", "Csus4", _
         "D♭", "D♭m", "D♭aug", "D♭6", "D♭m6", "D♭M7", "D♭mM7", "D♭7", "D♭m7", "D♭aug7", "D♭m7-5", "D♭9", "D♭m9", "D♭dim7", "D♭sus4", _
         "D", "Dm", "Daug", "D6", "Dm6", "DM7", "DmM7", "D7", "Dm7", "Daug7", "Dm7-5", "D9", "Dm9", "Ddim7", "Dsus4", _
         "E♭", "E♭m", "E♭aug", "E♭6", "E♭m6", "E♭M7", "E♭mM7", "E♭7", "E♭m7", "E♭aug7", "E♭m7-5", "E♭9", "E♭m9", "E♭dim7", "E♭sus4", _
         "E", "Em", "Eaug", "E6", "Em6", "EM7", "EmM7", "E7", "Em7", "Eaug7", "Em7-5", "E9", "Em9", "Edim7", "Esus4", _
         "F", "Fm", "Faug", "F6", "Fm6", "FM7", "FmM7", "F7", "Fm7", "Faug7", "Fm7-5", "F9", "Fm9", "Fdim7", "Fsus4", _
         "F♯", "F♯m", "F♯aug", "F♯6", "F♯m6", "F♯M7", "F♯mM7", "F♯7", "F♯m7", "F♯aug7", "F♯m7-5", "F♯9", "F♯m9", "F♯dim7", "F♯sus4", _
         "G", "Gm", "Gaug", "G6", "Gm6", "GM7", "GmM7", "G7", "Gm7", "Gaug7", "Gm7-5", "G9", "Gm9", "Gdim7", "Gsus4", _
         "A♭", "A♭m", "A♭aug", "A♭6", "A♭m6", "A♭M7", "A♭mM7", "A♭7", "A♭m7", "A♭aug7", "A♭m7-5", "A♭9", "A♭m9", "A♭dim7", "A♭sus4", _
         "A", "Am", "Aaug", "A6", "Am6", "AM7", "AmM7", "A7", "Am7", "Aaug7", "Am7-5", "A9", "Am9", "Adim7", "Asus4", _
         "B♭", "B♭m", "B♭aug", "B♭6", "B♭m6", "B♭M7", "B♭mM7", "B♭7", "B♭m7", "B♭aug7", "B♭m7-5", "B♭9", "B♭m9", "B♭dim7", "B♭sus4", _
         "B", "Bm", "Baug", "B6", "Bm6", "BM7", "BmM7", "B7", "Bm7", "Baug7", "Bm7-5", "B9", "Bm9", "Bdim7", "Bsus4"}
    ''' <summary>
    ''' MIDI channel 0 to 15 whose worker the single-text Play and Cancel() use; values outside that
    ''' range are ignored and the old value is kept. The multi-text Play overloads overwrite it with
    ''' the last channel they start.
    ''' </summary>
    Private ChannelValue As Integer = 0 '初期チャンネル
    Public Property Channel() As Integer
        Get
            Return ChannelValue
        End Get
        Set(ByVal Value As Integer)
            If Value >= 0 And Value <= 15 Then
                ChannelValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Tempo in quarter notes per minute; the default of 60 matches the 1000 ms defaults of Speed
    ''' and LengG.
    ''' </summary>
    Private TempoValue As Integer = KEY_NUM '初期テンポはMML記号を決定しやすい様にキーの数値に
    Public Property Tempo() As Integer
        Get
            Return TempoValue
        End Get
        Set(ByVal Value As Integer)
            ' Speed and the default length LengG, a quarter note, are updated together with the
            ' tempo: 60 gives 1000 ms and 240 gives 250 ms per quarter.
            If Value >= 60 And Value <= 240 Then
                TempoValue = Value
                ' 60000 divided by the tempo is a Double that is rounded when stored into the
                ' Integer field, so a tempo of 70 gives 857 ms per quarter.
                Speed = 60000 / TempoValue
                LengG = Speed
            End If
        End Set
    End Property
    ''' <summary>
    ''' Note numbers are Octave * 12 plus the semitone, so the default 5 puts C at 60. At octave 10
    ''' only notes up to G (127) stay in MIDI range, and ExecMML ends the tune for higher ones.
    ''' </summary>
    Private OctaveValue As Integer = 5 '初期オクターブはよく出てくる5
    Public Property Octave() As Integer
        Get
            Return OctaveValue
        End Get
        Set(ByVal Value As Integer)
            If Value >= 0 And Value <= 10 Then
                OctaveValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Sent as the note-on velocity byte, so it must fit 0 to 127; the default 112 appears as hex
    ''' 70 in the messages.
    ''' </summary>
    Private VolumeValue As Integer = 112 '初期音量値は大きめ
    Public Property Volume() As Integer
        Get
            Return VolumeValue
        End Get
        Set(ByVal Value As Integer)
            If Value >= 0 And Value <= 127 Then
                VolumeValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' How many eighths of each note's length the note sounds; the rest of the length is silence
    ''' after the note-off. With the default 7 and a 1000 ms quarter, a note sounds 875 ms and then
    ''' rests 125 ms; 8 leaves no gap.
    ''' </summary>
    Private GateStepValue As Integer = 7 '初期ステップ比はほぼイッパイイッパイに
    Public Property GateStep() As Integer
        Get
            Return GateStepValue
        End Get
        Set(ByVal Value As Integer)
            If Value >= 1 And Value <= 8 Then
                GateStepValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Instrument numbers 0 to 127, sent as the data byte of a program-change message by the "@"
    ''' command; Trumpet, 56, is the hex 38 that Test sends first.
    ''' </summary>
    Public Enum ToneConst As Integer
        AcousticGrandPiano = 0
        BrightAcousticPiano = 1
        ElectricGrandPiano = 2
        HonkeyTonkPiano = 3
        ElectricPiano1 = 4
        ElectricPiano2 = 5
        Harpsichord = 6
        Clavi = 7
        Celesta = 8
        Glockenspiel = 9
        MusicBox = 10
        Vibraphone = 11
        Marinmba = 12
        Xylophone = 13
        TubularBells = 14
        Dulcimer = 15
        DrawbarOrgan = 16
        PercussiveOrgan = 17
        RockOrgan = 18
        ChurchOrgan = 19
        ReedOrgan = 20
        Accordion = 21
        Harmonica = 22
        TangoAccordion = 23
        AcousticGuitar_nylon = 24
        AcousticGuitar_steel = 25
        ElectricGuitar_jazz = 26
        ElectricGuitar_clean = 27
        ElectricGuitar_muted = 28
        OverdrivenGuitar = 29
        DistortionGuitar = 30
        Guitarharmonics = 31
        AcousticBass = 32
        ElectricBass_finger = 33
        ElectricBass_pick = 34
        FretlessBass = 35
        SlapBass1 = 36
        SlapBass2 = 37
        SynthBass1 = 38
        SynthBass2 = 39
        Violin = 40
        Viola = 41
        Cello = 42
        Contrabass = 43
        TremoloStrings = 44
        PizzicatoStrings = 45
        OrchestralHarp = 46
        Timpani = 47
        StringEmsemble1 = 48
        StringEmsemble2 = 49
        SynthString1 = 50
        SynthString2 = 51
        ChoirAahs = 52
        VoiceOohs = 53
        SynthVox = 54
        OrchestraHit = 55
        Trumpet = 56
        Trombone = 57
        Tuba = 58
        MutedTrumpet = 59
        FrenchHorn = 60
        BrassSection = 61
        SynthBrass1 = 62
        SynthBrass2 = 63
        SopranoSax = 64
        AltoSax = 65
        TenorSax = 66
        BaritoneSax = 67
        Oboe = 68
        EnglishHorn = 69
        Bossoon = 70
        Clarinet = 71
        Piccolo = 72
        Flute = 73
        Recorder = 74
        PanFlute = 75
        BlownBottle = 76
        Shakuhachi = 77
        Whistle = 78
        Ocarina = 79
        Lead1_square = 80
        Lead2_sawtooth = 81
        Lead3_calliope = 82
        Lead4_chiff = 83
        Lead5_charang = 84
        Lead6_voice = 85
        Lead7_fifths = 86
        Lead8_bass_lead = 87
        Pad1_newage = 88
        Pad2_warm = 89
        Pad3_polysynth = 90
        Pad4_choir = 91
        Pad5_bowed = 92
        Pad6_metallic = 93
        Pad7_halo = 94
        Pad8_sweep = 95
        Fx1_rain = 96
        Fx2_soundtrack = 97
        Fx3_crystal = 98
        Fx4_atmosphere = 99
        Fx5_brightness = 100
        Fx6_goblins = 101
        Fx7_echoes = 102
        Fx8_sci_fi = 103
        Sitar = 104
        Banjo = 105
        Shamisen = 106
        Koto = 107
        Kalimba = 108
        Bagpipe = 109
        Fiddle = 110
        Shanai = 111
        TinkleBell = 112
        Agogo = 113
        SteelDrums = 114
        Woodblock = 115
        Taiko = 116
        MelodicTom = 117
        SynthDrum = 118
        ReverseCymbal = 119
        GuitarFretNoise = 120
        BreathNoise = 121
        Seashore = 122
        BirdTweet = 123
        TelephoneRing = 124
        Helicopter = 125
        Applause = 126
        Gunshot = 127
    End Enum
    Private ToneValue As ToneConst = ToneConst.AcousticGrandPiano
    ''' <summary>
    ''' Only the starting instrument for a tune: ExecMML copies it, but nothing is sent to the
    ''' device until an "@" command in the tune sends a program change.
    ''' </summary>
    Public Property Tone() As ToneConst
        Get
            Return ToneValue
        End Get
        Set(ByVal Value As ToneConst)
            If CInt(Value) >= 0 And CInt(Value) <= 127 Then
                ToneValue = Value
            End If
        End Set
    End Property
    Private DurationValue As Integer = 4
    ''' <summary>
    ''' Accepts 1 to 128, the same range the length numbers inside a tune accept; other values are
    ''' ignored.
    ''' </summary>
    Public Property Duration() As Integer
        Get
            Return DurationValue
        End Get
        Set(ByVal Value As Integer)
            If Value >= 1 And Value <= 128 Then
                DurationValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Transposition in semitones added to every note number a tune sends, for single notes, braces
    ''' and both chord forms. ExecMML reads it through Me at each note, and its "_" command writes
    ''' it here, so a transposition set by one tune stays for later tunes and for tunes already
    ''' running on other channels.
    ''' </summary>
    Private ModulationValue As Integer = 0
    Public Property Modulation() As Integer
        Get
            Return ModulationValue
        End Get
        Set(ByVal Value As Integer)
            If Value >= -6 And Value <= 5 Then
                ModulationValue = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' MIDI channels for the notes of "[" and "(" chords: the first chord note goes to
    ''' ChordChannel1, the second to ChordChannel2 and so on. The setters take any value; ExecMML
    ''' formats each as hex when a tune starts, so a change reaches only tunes started afterwards.
    ''' </summary>
    Private ChordChannelValue1 As Integer = 3
    Private ChordChannelValue2 As Integer = 4
    Private ChordChannelValue3 As Integer = 5
    Private ChordChannelValue4 As Integer = 6
    Private ChordChannelValue5 As Integer = 7
    Public Property ChordChannel1() As Integer
        Get
            Return ChordChannelValue1
        End Get
        Set(ByVal Value As Integer)
            ChordChannelValue1 = Value
        End Set
    End Property
    Public Property ChordChannel2() As Integer
        Get
            Return ChordChannelValue2
        End Get
        Set(ByVal Value As Integer)
            ChordChannelValue2 = Value
        End Set
    End Property
    Public Property ChordChannel3() As Integer
        Get
            Return ChordChannelValue3
        End Get
        Set(ByVal Value As Integer)
            ChordChannelValue3 = Value
        End Set
    End Property
    Public Property ChordChannel4() As Integer
        Get
            Return ChordChannelValue4
        End Get
        Set(ByVal Value As Integer)
            ChordChannelValue4 = Value
        End Set
    End Property
    Public Property ChordChannel5() As Integer
        Get
            Return ChordChannelValue5
        End Get
        Set(ByVal Value As Integer)
            ChordChannelValue5 = Value
        End Set
    End Property
    ''' <summary>
    ''' Throws MML_Exception when the system reports no MIDI output devices. Otherwise opens the
    ''' device into HDL and builds all sixteen workers with progress and cancellation enabled, each
    ''' wired to the same DoWork handler, which works out from the sender which worker it is.
    ''' </summary>
    Public Sub New()
        If midiOutGetNumDevs() = 0 Then
            Throw New MML_Exception("御使用の環境では、MIDI音源を使用出来ません！")
        Else
            Call midiOutOpen(HDL, -1, 0, 0, 0)
            For i As Integer = 0 To 15
                bgwPlay(i) = New System.ComponentModel.BackgroundWorker
                bgwPlay(i).WorkerReportsProgress = True
                bgwPlay(i).WorkerSupportsCancellation = True
                AddHandler bgwPlay(i).DoWork, AddressOf Me.BackgroundWorker_DoWork
            Next
        End If
    End Sub
    ''' <summary>
    ''' Starts one tune on the worker for the Channel property and returns at once, reporting
    ''' through ErrorNumber: 0 started, 1 empty text, 2 that channel is still playing, 3
    ''' RunWorkerAsync threw. The tune runs on the worker thread, so errors in the text show later
    ''' as a message box, not in the return value.
    ''' </summary>
    Public Function Play(ByVal MML As String, ByRef ErrorNumber As Integer) As Boolean
        If MML.Length = 0 Then
            ErrorNumber = 1
            Return False
        ElseIf bgwPlay(Channel).IsBusy = True Then
            ErrorNumber = 2
            Return False
        Else
            Try
                bgwPlay(Channel).RunWorkerAsync(MML)
                ErrorNumber = 0
                Return True
            Catch ex As Exception
                ErrorNumber = 3
                Return False
            End Try
        End If
    End Function
    ''' <summary>
    ''' Plays the i-th text on channel i, so three texts use channels 0, 1 and 2. All texts are
    ''' checked first, so one empty text or busy channel means none start and False is returned.
    ''' Channel is left at the last index started.
    ''' </summary>
    Public Function Play(ByVal ParamArray MML() As String) As Boolean
        If MML.Length = 0 Then
            Return False
        End If
        For i As Integer = 0 To MML.Length - 1
            If MML(i).Length = 0 OrElse bgwPlay(i).IsBusy = True Then
                Return False
            End If
        Next
        For i As Integer = 0 To MML.Length - 1
            Channel = i
            bgwPlay(i).RunWorkerAsync(MML(i))
        Next
        Return True
    End Function
    ''' <summary>
    ''' Like the string overload, but each entry carries its own channel. Between 1 and 16 entries
    ''' are accepted, each is checked before any worker starts, and Channel is left at the last
    ''' entry's channel.
    ''' </summary>
    Public Function Play(ByVal ParamArray MML() As MmlSet) As Boolean
        If MML.Length < 1 Or MML.Length > 16 Then
            Return False
        Else
            For i As Integer = 0 To MML.Length - 1
                ' Or and OrElse share one precedence and group from the left, so the busy check
                ' runs only when the range and length checks all pass, and bgwPlay is not indexed
                ' with an out-of-range channel here.
                If MML(i).Channel < 0 Or MML(i).Channel > 15 Or MML(i).MML.Length = 0 OrElse bgwPlay(MML(i).Channel).IsBusy = True Then
                    Return False
                End If
            Next
            For i As Integer = 0 To MML.Length - 1
                Channel = MML(i).Channel
                bgwPlay(MML(i).Channel).RunWorkerAsync(MML(i).MML)
            Next
            Return True
        End If
    End Function
    ''' <summary>
    ''' Asks every busy worker to stop and returns without waiting; each tune ends at its next
    ''' command, after the note or rest it is sleeping through.
    ''' </summary>
    Public Function StopAll() As Boolean
        Try
            For i As Integer = 0 To 15
                If bgwPlay(i).IsBusy = True Then
                    bgwPlay(i).CancelAsync()
                End If
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Requests cancellation of the worker for the Channel property; the tune stops at its next
    ''' command.
    ''' </summary>
    Public Function Cancel() As Boolean
        Try
            bgwPlay(Channel).CancelAsync()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' An index outside 0 to 15 throws inside the Try and comes back as False.
    ''' </summary>
    Public Function Cancel(ByVal ChannelNumber As Integer) As Boolean
        Try
            bgwPlay(ChannelNumber).CancelAsync()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Cancels the listed channels in order; if one index is out of range the method returns False,
    ''' but the channels before it have already been asked to stop.
    ''' </summary>
    Public Function Cancel(ByVal ParamArray ChannelNumber() As Integer) As Boolean
        If ChannelNumber.Length = 0 Then
            Return False
        End If
        Try
            For i As Integer = 0 To ChannelNumber.Length - 1
                bgwPlay(ChannelNumber(i)).CancelAsync()
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Plays a fixed sequence on channel 0 on the calling thread, blocking for about seven seconds.
    ''' The messages use the same packing as ExecMML: a program change to instrument 56, then notes
    ''' at velocity hex 70 (112) starting from hex 3C (60, the C of the default octave), with the
    ''' two control blocks that the "!" and "*" commands send.
    ''' </summary>
    Public Sub Test()
        ' Program change with data hex 38 and status C0, the same message "@56" sends for channel
        ' 0.
        Call midiOutShortMsg(HDL, &H38C0)
        ' Note-on for note 60 at velocity 112; the matching note-off after the sleep keeps the
        ' same data bytes with status 80.
        Call midiOutShortMsg(HDL, &H703C90)
        System.Threading.Thread.Sleep(1000)
        Call midiOutShortMsg(HDL, &H703C80)
        ' These fifteen control messages are the ones the "!" command sends when its tune runs on
        ' channel 0.
        Call midiOutShortMsg(HDL, &H163B0)
        Call midiOutShortMsg(HDL, &H862B0)
        Call midiOutShortMsg(HDL, &H8006B0)
        Call midiOutShortMsg(HDL, &HFF65B0)
        Call midiOutShortMsg(HDL, &HFF64B0)
        Call midiOutShortMsg(HDL, &H163B0)
        Call midiOutShortMsg(HDL, &H962B0)
        Call midiOutShortMsg(HDL, &H8006B0)
        Call midiOutShortMsg(HDL, &HFF65B0)
        Call midiOutShortMsg(HDL, &HFF64B0)
        Call midiOutShortMsg(HDL, &H163B0)
        Call midiOutShortMsg(HDL, &HA62B0)
        Call midiOutShortMsg(HDL, &H8006B0)
        Call midiOutShortMsg(HDL, &HFF65B0)
        Call midiOutShortMsg(HDL, &HFF64B0)
        ' Then notes 60, 61, 62, 61 and 60, one second each.
        Call midiOutShortMsg(HDL, &H703C90)
        System.Threading.Thread.Sleep(1000)
        Call midiOutShortMsg(HDL, &H703C80)
        Call midiOutShortMsg(HDL, &H703D90)
        System.Threading.Thread.Sleep(1000)
        Call midiOutShortMsg(HDL, &H703D80)
        Call midiOutShortMsg(HDL, &H703E90)
        System.Threading.Thread.Sleep(1000)
        Call midiOutShortMsg(HDL, &H703E80)
        Call midiOutShortMsg(HDL, &H703D90)
        System.Threading.Thread.Sleep(1000)
        Call midiOutShortMsg(HDL, &H703D80)
        Call midiOutShortMsg(HDL, &H703C90)
        System.Threading.Thread.Sleep(1000)
        Call midiOutShortMsg(HDL, &H703C80)
        ' The block the "*" command sends on channel 0; it differs from the earlier block only in
        ' the three messages ending 06B0, which start with 40 instead of 80.
        Call midiOutShortMsg(HDL, &H163B0)
        Call midiOutShortMsg(HDL, &H862B0)
        Call midiOutShortMsg(HDL, &H4006B0)
        Call midiOutShortMsg(HDL, &HFF65B0)
        Call midiOutShortMsg(HDL, &HFF64B0)
        Call midiOutShortMsg(HDL, &H163B0)
        Call midiOutShortMsg(HDL, &H962B0)
        Call midiOutShortMsg(HDL, &H4006B0)
        Call midiOutShortMsg(HDL, &HFF65B0)
        Call midiOutShortMsg(HDL, &HFF64B0)
        Call midiOutShortMsg(HDL, &H163B0)
        Call midiOutShortMsg(HDL, &HA62B0)
        Call midiOutShortMsg(HDL, &H4006B0)
        Call midiOutShortMsg(HDL, &HFF65B0)
        Call midiOutShortMsg(HDL, &HFF64B0)
        Call midiOutShortMsg(HDL, &H703C90)
        System.Threading.Thread.Sleep(1000)
        Call midiOutShortMsg(HDL, &H703C80)
    End Sub
    ''' <summary>
    ''' The argument is the tune text given to RunWorkerAsync. The tune plays on the channel of
    ''' the worker that runs it.
    ''' </summary>
    Private Sub BackgroundWorker_DoWork( _
     ByVal sender As Object, _
     ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim MML As String = CType(e.Argument, String)
        ' Errors inside the command loop are caught in ExecMML, so the worker finishes normally
        ' after a bad tune.
        ExecMML(MML, Array.IndexOf(bgwPlay, sender))
    End Sub
    ''' <summary>
    ''' Interprets one tune on the worker thread; Worker is the index into bgwPlay, used both for
    ''' the channel and for checking cancellation. Each loop pass reads one command at Pointer and
    ''' moves past it. Note, rest and chord commands block the thread with Sleep for their length,
    ''' so the tune's timing is the sum of those sleeps plus the time spent sending messages.
    ''' </summary>
    Private Sub ExecMML(ByVal MML As String, ByVal Worker As Integer)
        ' Only CR-LF pairs, bare LFs and spaces are dropped; any other character that is not a
        ' command, such as a tab or a lone CR, reaches the Case Else and ends the tune.
        MML = MML.Replace(vbCrLf, "").Replace(vbLf, "").Replace(" ", "")
        ' The words aug, dim and sus and the letters M and m are swapped for placeholder
        ' characters, the text is uppercased, and they are swapped back, so note letters become
        ' uppercase while chord names keep their case. Without this, [Cm7] would become [CM7], a
        ' different entry of ChordName. Any placeholder character already in the text comes back
        ' out as the matching word.
        MML = MML.Replace("aug", "~").Replace("dim", "`").Replace("sus", "|").Replace("M", "$").Replace("m", "%")
        MML = MML.ToUpper()
        MML = MML.Replace("~", "aug").Replace("`", "dim").Replace("|", "sus").Replace("$", "M").Replace("%", "m")
        ' Settings are copied into locals when the tune starts, so commands inside a tune do not
        ' change the object's properties for the next Play. Transposition is the exception: "_"
        ' writes Me.Modulation, and every note reads it from there. The channel is the worker's
        ' index, not Me.Channel, which Play may already have moved on to a later tune.
        Dim Channel As String = Worker.ToString("X") '16進一桁
        Dim Tempo As Integer = Me.Tempo
        Dim Octave As Integer = Me.Octave '音階
        Dim Volume As Integer = Me.Volume 'MIDI音量
        Dim GateStep As Integer = Me.GateStep 'ステップ(音長)に対するゲート(音長)の比率
        Dim Tone As ToneConst = Me.Tone '音色値
        Dim Duration As Integer = Me.Duration '四分音符の長さ
        Dim Speed As Integer = Me.Speed '速度
        Dim LengG As Integer = Me.LengG '長さ(F:直後の小節線で判別 ゲート)
        Dim LengI As Integer = Me.LengI '長さ(F:直後の音長で判別 ステップ)
        ' Chord channels as single hex digits for the status byte of chord notes, fixed for the
        ' whole tune.
        Dim ChordChannel(4) As String
        ChordChannel(0) = ChordChannelValue1.ToString("X") '16進一桁
        ChordChannel(1) = ChordChannelValue2.ToString("X") '16進一桁
        ChordChannel(2) = ChordChannelValue3.ToString("X") '16進一桁
        ChordChannel(3) = ChordChannelValue4.ToString("X") '16進一桁
        ChordChannel(4) = ChordChannelValue5.ToString("X") '16進一桁
        Try
            Dim Pointer As Integer = 0 'ポインタ
            Dim FloatValue As Single '小数点付き数値
            Dim Flag As Boolean
            ' Every branch either advances Pointer or throws, so the loop ends at the end of the
            ' text, on an error, or on cancellation.
            While Pointer < MML.Length
                ' Cancellation is checked only once per token, so a note or rest that is already
                ' sleeping finishes before the tune stops.
                If bgwPlay(Worker).CancellationPending = True Then
                    Exit Sub
                End If
                ' Flag says whether LengI holds a length given for this command; while it stays
                ' False, the note or rest uses the default length LengG.
                Flag = False 'フラグ初期化
                Select Case MML.Substring(Pointer, 1)
                    ' A single character compares as a string here, so only the letters A to G
                    ' reach this branch. The letter's semitone above C goes into Note, and the
                    ' letter plus any accidental into ToneName, for matching a tied repeat.
                    Case "A" To "G"
                        Dim ToneName As String = MML.Substring(Pointer, 1)
                        Dim Note As Integer
                        Dim Number As Integer
                        Select Case MML.Substring(Pointer, 1)
                            Case "A"
                                Pointer += 1
                                Note = 9
                            Case "B"
                                Pointer += 1
                                Note = 11
                            Case "C"
                                Pointer += 1
                                Note = 0
                            Case "D"
                                Pointer += 1
                                Note = 2
                            Case "E"
                                Pointer += 1
                                Note = 4
                            Case "F"
                                Pointer += 1
                                Note = 5
                            Case "G"
                                Pointer += 1
                                Note = 7
                        End Select
                        ' A note at the very end of the text takes no length and plays for LengG.
                        If Pointer < MML.Length Then
                            Dim Sign As String = MML.Substring(Pointer, 1)
                            Select Case Sign
                                ' + and # raise by a semitone and - lowers; Note can become -1
                                ' (C-) or 12 (B+), which lands in the neighbouring octave when the
                                ' note number is computed.
                                Case "+", "#"
                                    Pointer += 1
                                    ToneName += Sign
                                    Note += 1
                                Case "-"
                                    Pointer += 1
                                    ToneName += Sign
                                    Note -= 1
                            End Select
                            ' A dot straight after the note, with no number, scales the default
                            ' length: after L8 at tempo 120 (LengG 250), "C." lasts 375 ms and
                            ' "C.." 562 ms.
                            If MML.IndexOf("..", Pointer) = Pointer Then
                                Pointer += 2
                                Flag = True
                                FloatValue = 2.25
                                LengI = LengG * FloatValue
                            ElseIf MML.IndexOf(".", Pointer) = Pointer Then
                                Pointer += 1
                                Flag = True
                                FloatValue = 1.5
                                LengI = LengG * FloatValue
                            Else
                                ' GetNumber only reads the digits; Pointer moves past them only
                                ' after the value passes the range check. With no digits, the note
                                ' uses LengG. Digits too large for an Integer fail TryParse, stay
                                ' unread and then end the tune at the Case Else as an unsupported
                                ' character.
                                Dim StrNumber As String = GetNumber(MML, Pointer)
                                If StrNumber.Length > 0 AndAlso Int32.TryParse(StrNumber, Number) Then
                                    If Number >= 1 And Number <= 128 Then '数値(音長)
                                        Pointer += StrNumber.Length
                                        Flag = True
                                        FloatValue = 1
                                        If MML.IndexOf("..", Pointer) = Pointer Then
                                            Pointer += 2
                                            Flag = True
                                            FloatValue = 2.25
                                        ElseIf MML.IndexOf(".", Pointer) = Pointer Then
                                            Pointer += 1
                                            Flag = True
                                            FloatValue = 1.5
                                        End If
                                        ' The number is a note value relative to a quarter: at
                                        ' tempo 120 (Speed 500), C8 gives 500 * 4 / 8 = 250 ms and
                                        ' C4. gives 750 ms. LengI is an Integer, so fractions are
                                        ' rounded; C3 gives 667 ms.
                                        LengI = Speed * (4 / Number) * FloatValue
                                    Else
                                        Throw New MML_Exception("音長の指定に間違いが有ります！")
                                    End If
                                End If
                            End If
                        End If
                        If Pointer < MML.Length AndAlso (MML.IndexOf("^", Pointer) = Pointer Or MML.IndexOf("&", Pointer) = Pointer) Then '音符タイ記号(タイがTに間違われ無い様に要注意！)
                            If Pointer < MML.Length Then
                                Pointer += 1
                            End If
                            ' A tie can repeat the same note name, as in C+4^C+8, and the repeated
                            ' name is skipped. When another letter follows instead, no digits are
                            ' found, LengG is added, and that letter is read as the next note.
                            If MML.IndexOf(ToneName, Pointer) = Pointer Then
                                Pointer += ToneName.Length
                            End If
                            Dim StrNumber As String = GetNumber(MML, Pointer)
                            If StrNumber.Length > 0 Then
                                If Int32.TryParse(StrNumber, Number) Then
                                    If Number >= 1 And Number <= 128 Then '数値(音長)
                                        Pointer += StrNumber.Length
                                        FloatValue = 1
                                        If MML.IndexOf("..", Pointer) = Pointer Then
                                            Pointer += 2
                                            FloatValue = 2.25
                                        ElseIf MML.IndexOf(".", Pointer) = Pointer Then
                                            Pointer += 1
                                            FloatValue = 1.5
                                        End If
                                        If Flag = True Then
                                            ' The tie's length is added to the note's own length,
                                            ' or to LengG when the note had none: at tempo 120
                                            ' with L4, both C4^8 and C^8 last 500 + 250 = 750 ms.
                                            LengI = LengI + Speed * (4 / Number) * FloatValue
                                        Else
                                            LengI = LengG + Speed * (4 / Number) * FloatValue
                                            Flag = True
                                        End If
                                    Else
                                        Throw New MML_Exception("タイの音長の指定に間違いが有ります！")
                                    End If
                                End If
                            Else
                                FloatValue = 1
                                If MML.IndexOf("..", Pointer) = Pointer Then
                                    Pointer += 2
                                    FloatValue = 2.25
                                ElseIf MML.IndexOf(".", Pointer) = Pointer Then
                                    Pointer += 1
                                    FloatValue = 1.5
                                End If
                                ' A tie with no number adds the default length, scaled by any
                                ' dots: with LengG 500, C4^ lasts 1000 ms and C^. lasts 500 + 750
                                ' = 1250 ms.
                                If Flag = True Then
                                    LengI = LengI + LengG * FloatValue
                                Else
                                    LengI = LengG + LengG * FloatValue
                                    Flag = True
                                End If
                            End If
                        End If
                        ' The note number is Octave * 12 + Note + the transposition, read live
                        ' from Me.Modulation: at octave 5, A is 69, and after _D (Modulation 2) it
                        ' becomes 71. Any result outside 0 to 127 ends the tune.
                        Number = (Octave * 12) + Note + Me.Modulation
                        If Number < 0 Or Number > 127 Then
                            Throw New MML_Exception("音階の指定に間違いが有ります！")
                        Else
                            Dim SendCode As String
                            ' The note-on is built as hex text: velocity, two-digit note number,
                            ' status 9, then the channel digit, so volume 112 and note 60 on
                            ' channel 2 give "703C92". A volume under 16 gives one digit fewer,
                            ' which only drops a leading zero of the packed value.
                            SendCode = Volume.ToString("X") & Number.ToString("X").PadLeft(2, "0") & "9" & Channel 'MIDIのトーンON
                            Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                            ' The note sounds for GateStep/8 of its length; the Double product is
                            ' rounded to an Integer for Sleep.
                            If Flag = True Then
                                System.Threading.Thread.Sleep(LengI * (GateStep / 8)) '音を出す
                            Else
                                System.Threading.Thread.Sleep(LengG * (GateStep / 8)) '音を出す
                            End If
                            ' The note-off reuses the note-on text: the last two characters,
                            ' status 9 and the channel, are cut and replaced by 8 and the channel,
                            ' so the velocity and note bytes stay the same.
                            SendCode = SendCode.Substring(0, SendCode.Length - 2) & "8" & Channel 'MIDIのトーンOFF
                            Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                            ' The remaining (8 - GateStep)/8 of the length is silence, so the note
                            ' and its gap together take the full length, give or take rounding.
                            If Flag = True Then
                                System.Threading.Thread.Sleep(LengI * ((8 - GateStep) / 8)) '音を止める
                            Else
                                System.Threading.Thread.Sleep(LengG * ((8 - GateStep) / 8)) '音を止める
                            End If
                        End If
                    ' Rests, written R or P, read their length exactly like notes (a number, dots,
                    ' or dots on the default length), but send no MIDI message, sleep for the
                    ' whole length and take no tie.
                    Case "R", "P"
                        Pointer += 1
                        If Pointer < MML.Length Then
                            If MML.IndexOf("..", Pointer) = Pointer Then
                                Pointer += 2
                                Flag = True
                                FloatValue = 2.25
                                LengI = LengG * FloatValue
                            ElseIf MML.IndexOf(".", Pointer) = Pointer Then
                                Pointer += 1
                                Flag = True
                                FloatValue = 1.5
                                LengI = LengG * FloatValue
                            Else
                                Dim StrNumber As String = GetNumber(MML, Pointer)
                                Dim Number As Integer
                                If StrNumber.Length > 0 AndAlso Int32.TryParse(StrNumber, Number) Then
                                    If Number >= 1 And Number <= 128 Then '数値(音長)
                                        Pointer += StrNumber.Length
                                        Flag = True
                                        FloatValue = 1
                                        If MML.IndexOf("..", Pointer) = Pointer Then
                                            Pointer += 2
                                            Flag = True
                                            FloatValue = 2.25
                                        ElseIf MML.IndexOf(".", Pointer) = Pointer Then
                                            Pointer += 1
                                            Flag = True
                                            FloatValue = 1.5
                                        End If
                                        LengI = Speed * (4 / Number) * FloatValue
                                    Else
                                        Throw New MML_Exception("音長の指定に間違いが有ります！")
                                    End If
                                End If
                            End If
                        End If
                        If Flag = True Then
                            System.Threading.Thread.Sleep(LengI) '休符の場合何もしない
                        Else
                            System.Threading.Thread.Sleep(LengG) '休符の場合何もしない
                        End If
                    ' Octave steps are clamped to 0 to 10 rather than raising an error, and last
                    ' only for this tune.
                    Case ">"
                        Octave += 1
                        If Octave > 10 Then
                            Octave = 10
                        End If
                        Pointer += 1
                    Case "<"
                        Octave -= 1
                        If Octave < 0 Then
                            Octave = 0
                        End If
                        Pointer += 1
                    ' T accepts 32 to 256, a wider range than the Tempo property; anything else,
                    ' including a missing number, ends the tune.
                    Case "T"
                        Pointer += 1
                        Dim StrNumber As String = GetNumber(MML, Pointer)
                        Dim Number As Integer
                        If StrNumber.Length > 0 AndAlso Int32.TryParse(StrNumber, Number) Then
                            If Number >= 32 And Number <= 256 Then
                                Pointer += StrNumber.Length
                                Flag = True
                                Tempo = Number
                                ' The default length keeps its note value, so after L8 it is
                                ' still an eighth at the new tempo.
                                LengG = LengG * (60000 / Tempo) / Speed
                                ' Speed is updated after LengG because the scaling divides by the
                                ' old Speed: with L8 at tempo 60 (LengG 500, Speed 1000), T120
                                ' gives LengG 500 * 500 / 1000 = 250, then Speed 500.
                                Speed = 60000 / Tempo
                            End If
                        End If
                        If Flag = False Then
                            Throw New MML_Exception("テンポの指定に間違いが有ります！")
                        End If
                    ' Sets the octave absolutely, 0 to 10; an out-of-range or missing number ends
                    ' the tune.
                    Case "O" 'オクターブ
                        Pointer += 1
                        Dim StrNumber As String = GetNumber(MML, Pointer)
                        Dim Number As Integer
                        If StrNumber.Length > 0 AndAlso Int32.TryParse(StrNumber, Number) Then
                            If Number >= 0 And Number <= 10 Then
                                Pointer += StrNumber.Length
                                Flag = True
                                Octave = Number
                            End If
                        End If
                        If Flag = False Then
                            Throw New MML_Exception("オクターブの指定に間違いが有ります！")
                        End If
                    ' Sets the default length for notes, rests and chords without a number,
                    ' relative to the current Speed: at tempo 120, L8 gives 250 ms and L4. gives
                    ' 750 ms. A later T rescales it so it keeps its note value.
                    Case "L" '長さ(F:直後の小節線で判別 ゲート)
                        Pointer += 1
                        Dim StrNumber As String = GetNumber(MML, Pointer)
                        Dim Number As Integer
                        If StrNumber.Length > 0 AndAlso Int32.TryParse(StrNumber, Number) Then
                            If Number >= 1 And Number <= 128 Then '数値(音長)
                                Pointer += StrNumber.Length
                                Flag = True
                                FloatValue = 1
                                If MML.IndexOf("..", Pointer) = Pointer Then
                                    Pointer += 2
                                    Flag = True
                                    FloatValue = 2.25
                                ElseIf MML.IndexOf(".", Pointer) = Pointer Then
                                    Pointer += 1
                                    Flag = True
                                    FloatValue = 1.5
                                End If
                                LengG = Speed * (4 / Number) * FloatValue
                            End If
                        End If
                        If Flag = False Then
                            Throw New MML_Exception("音長の指定に間違いが有ります！")
                        End If
                    ' Changes the gate ratio for the rest of this tune only; Q8 removes the gap
                    ' between notes.
                    Case "Q" 'ゲート・ステップ比
                        Pointer += 1
                        Dim StrNumber As String = GetNumber(MML, Pointer)
                        Dim Number As Integer
                        If StrNumber.Length > 0 AndAlso Int32.TryParse(StrNumber, Number) Then
                            If Number >= 1 And Number <= 8 Then
                                Pointer += StrNumber.Length
                                Flag = True
                                GateStep = Number
                            End If
                        End If
                        If Flag = False Then
                            Throw New MML_Exception("ゲート・ステップ比の指定に間違いが有ります！")
                        End If
                    ' @V sets the note-on velocity directly, 0 to 127; @ followed by a number
                    ' chooses an instrument instead.
                    Case "@" 'ボリューム(音量)または音色
                        Pointer += 1
                        If MML.Substring(Pointer, 1) = "V" Then
                            Pointer += 1
                            Dim StrNumber As String = GetNumber(MML, Pointer)
                            Dim Number As Integer
                            If StrNumber.Length > 0 AndAlso Int32.TryParse(StrNumber, Number) Then
                                If Number >= 0 And Number <= 127 Then
                                    Pointer += StrNumber.Length
                                    Flag = True
                                    Volume = Number
                                End If
                            End If
                            If Flag = False Then
                                Throw New MML_Exception("音量の指定に間違いが有ります！")
                            End If
                        Else
                            Dim StrNumber As String = GetNumber(MML, Pointer)
                            Dim Number As Integer
                            If StrNumber.Length > 0 AndAlso Int32.TryParse(StrNumber, Number) Then
                                If Number >= 0 And Number <= 127 Then
                                    Pointer += StrNumber.Length
                                    Flag = True
                                    Tone = Number
                                End If
                            End If
                            If Flag = False Then
                                Throw New MML_Exception("音色の指定に間違いが有ります！")
                            Else
                                Dim SendCode As String
                                ' The program change goes to the tune's channel and to all five
                                ' chord channels, so chords played with [ or ( use the same
                                ' instrument; @56 on channel 0 sends &H38C0.
                                SendCode = Tone.ToString("X").PadLeft(2, "0") & "C" & Channel 'チャンネル
                                Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                                SendCode = Tone.ToString("X").PadLeft(2, "0") & "C" & ChordChannel(0) 'コードチャンネル
                                Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                                SendCode = Tone.ToString("X").PadLeft(2, "0") & "C" & ChordChannel(1) 'コードチャンネル
                                Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                                SendCode = Tone.ToString("X").PadLeft(2, "0") & "C" & ChordChannel(2) 'コードチャンネル
                                Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                                SendCode = Tone.ToString("X").PadLeft(2, "0") & "C" & ChordChannel(3) 'コードチャンネル
                                Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                                SendCode = Tone.ToString("X").PadLeft(2, "0") & "C" & ChordChannel(4) 'コードチャンネル
                                Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                            End If
                        End If
                    ' V takes 0 to 15 and multiplies by 8, so V15 gives velocity 120 and V1 gives
                    ' 8; @V reaches the full 0 to 127 range.
                    Case "V"
                        Pointer += 1
                        Dim StrNumber As String = GetNumber(MML, Pointer)
                        Dim Number As Integer
                        If StrNumber.Length > 0 AndAlso Int32.TryParse(StrNumber, Number) Then
                            If Number >= 0 And Number <= 15 Then
                                Pointer += StrNumber.Length
                                Flag = True
                                Volume = Number * 8
                            End If
                        End If
                        If Flag = False Then
                            Throw New MML_Exception("音量の指定に間違いが有ります！")
                        End If
                    ' Braces play the enclosed notes one after another in the time of one length:
                    ' the length after } (or LengG when none follows) is split evenly among the
                    ' notes.
                    Case "{"
                        Pointer += 1
                        Dim Number As Integer
                        Number = MML.IndexOf("}", Pointer)
                        If Number < 0 Then
                            Throw New MML_Exception("連符の記号の指定に間違いが有ります！")
                        Else
                            Dim StrChord As String = MML.Substring(Pointer, Number - Pointer)
                            ' In a Like pattern # matches any digit, so this rejects any digit
                            ' inside the braces; a literal # sign does not match and still works
                            ' as a sharp.
                            If StrChord Like "*#*" Then
                                Throw New MML_Exception("連符の中で音長の指定は出来ません！")
                            End If
                            Pointer = Number + 1
                            Dim StrNumber As String = GetNumber(MML, Pointer)
                            ' A number outside 1 to 128 is not consumed and leaves LengI as it
                            ' was, so its digits then end the tune as unsupported characters.
                            If StrNumber.Length > 0 Then
                                Dim NumberLeng As Integer
                                If Int32.TryParse(StrNumber, NumberLeng) Then
                                    If NumberLeng >= 1 And NumberLeng <= 128 Then
                                        Pointer += StrNumber.Length
                                        Flag = True
                                        FloatValue = 1
                                        If MML.IndexOf("..", Pointer) = Pointer Then
                                            Pointer += 2
                                            FloatValue = 2.25
                                        ElseIf MML.IndexOf(".", Pointer) = Pointer Then
                                            Pointer += 1
                                            FloatValue = 1.5
                                        End If
                                        LengI = Speed * (4 / NumberLeng) * FloatValue
                                    End If
                                End If
                            Else
                                LengI = LengG
                            End If
                            ' Sized to the text length, which is enough because each letter fills
                            ' at most one entry. Point counts the letters actually found;
                            ' characters other than A to G and accidentals, such as octave marks,
                            ' are skipped.
                            Dim ArrChord(StrChord.Length - 1) As Integer
                            Dim Point As Integer = 0
                            For NumberLeng As Integer = 0 To StrChord.Length - 1
                                Select Case StrChord.Substring(NumberLeng, 1)
                                    Case "A" To "G"
                                        Select Case StrChord.Substring(NumberLeng, 1)
                                            Case "A"
                                                ArrChord(Point) = 9
                                            Case "B"
                                                ArrChord(Point) = 11
                                            Case "C"
                                                ArrChord(Point) = 0
                                            Case "D"
                                                ArrChord(Point) = 2
                                            Case "E"
                                                ArrChord(Point) = 4
                                            Case "F"
                                                ArrChord(Point) = 5
                                            Case "G"
                                                ArrChord(Point) = 7
                                        End Select
                                        If NumberLeng + 1 < StrChord.Length Then
                                            Select Case StrChord.Substring(NumberLeng + 1, 1)
                                                Case "+", "#"
                                                    NumberLeng += 1
                                                    ArrChord(Point) += 1
                                                Case "-"
                                                    NumberLeng += 1
                                                    ArrChord(Point) -= 1
                                            End Select
                                        End If
                                        Point += 1
                                End Select
                            Next
                            ' At tempo 120, {CEG}8 gives 250 / 3 = 83 ms per note after rounding
                            ' to the Integer LengI, and each note is then split by GateStep like a
                            ' single note.
                            LengI = LengI / Point
                            For Number = 0 To Point - 1
                                ' Every note in the group uses the current octave plus the
                                ' transposition.
                                ArrChord(Number) = (Octave * 12) + ArrChord(Number) + Me.Modulation
                                If ArrChord(Number) < 0 Or ArrChord(Number) > 127 Then
                                    Throw New MML_Exception("音階の指定に間違いが有ります！")
                                Else
                                    StrChord = Volume.ToString("X") & ArrChord(Number).ToString("X").PadLeft(2, "0") & "9" & Channel
                                    Call midiOutShortMsg(HDL, Convert.ToInt32(StrChord, 16))
                                    System.Threading.Thread.Sleep(LengI * (GateStep / 8))
                                    StrChord = StrChord.Substring(0, StrChord.Length - 2) & "8" & Channel
                                    Call midiOutShortMsg(HDL, Convert.ToInt32(StrChord, 16))
                                    System.Threading.Thread.Sleep(LengI * ((8 - GateStep) / 8))
                                End If
                            Next
                        End If
                    ' Sends a fixed series of fifteen control-change messages (status B followed
                    ' by the tune's channel digit) to this tune's channel, without sleeping or
                    ' changing any local setting.
                    Case "!"
                        Dim SendCode As String
                        SendCode = "163B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "862B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "8006B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "FF65B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "FF64B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "163B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "962B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "8006B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "FF65B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "FF64B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "163B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "A62B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "8006B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "FF65B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "FF64B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        Pointer += 1
                    ' Sends the same fifteen messages as "!", except that the three messages
                    ' beginning 8006B begin 4006B here.
                    Case "*"
                        Dim SendCode As String
                        SendCode = "163B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "862B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "4006B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "FF65B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "FF64B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "163B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "962B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "4006B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "FF65B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "FF64B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "163B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "A62B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "4006B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "FF65B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        SendCode = "FF64B" & Channel
                        Call midiOutShortMsg(HDL, Convert.ToInt32(SendCode, 16))
                        Pointer += 1
                    ' _ followed by a letter sets the transposition to that key's distance from C,
                    ' taking the nearer direction: A is -3 and G is -5, while D, E and F go up 2,
                    ' 4 and 5. It writes Me.Modulation, so it outlasts this tune.
                    Case "_"
                        Pointer += 1
                        If Pointer < MML.Length Then
                            Select Case MML.Substring(Pointer, 1)
                                Case "A" To "G"
                                    Select Case MML.Substring(Pointer, 1)
                                        Case "A"
                                            Pointer += 1
                                            Modulation = -3
                                        Case "B"
                                            Pointer += 1
                                            Modulation = -1
                                        Case "C"
                                            Pointer += 1
                                            Modulation = 0
                                        Case "D"
                                            Pointer += 1
                                            Modulation = 2
                                        Case "E"
                                            Pointer += 1
                                            Modulation = 4
                                        Case "F"
                                            Pointer += 1
                                            Modulation = 5
                                        Case "G"
                                            Pointer += 1
                                            Modulation = -5
                                    End Select
                                    ' An accidental moves the key by one semitone and wraps inside
                                    ' -6 to 5, the range the property accepts: _F+ would be 6 and
                                    ' wraps to -6, while _G- gives -6 directly.
                                    If Pointer < MML.Length Then
                                        Select Case MML.Substring(Pointer, 1)
                                            Case "+", "#"
                                                Pointer += 1
                                                If Modulation >= 5 Then
                                                    Modulation = -6
                                                Else
                                                    Modulation += 1
                                                End If
                                            Case "-"
                                                Pointer += 1
                                                If Modulation <= -6 Then
                                                    Modulation = 5
                                                Else
                                                    Modulation -= 1
                                                End If
                                        End Select
                                    End If
                                Case Else
                                    Throw New MML_Exception("移調の指定に間違いが有ります！")
                            End Select
                        Else
                            Throw New MML_Exception("移調の指定に間違いが有ります！")
                        End If
                    ' Plays a named chord: the text between [ and ] is looked up in ChordName, and
                    ' the offsets in the matching ChordData row are added to the octave's C and
                    ' the transposition. At octave 5, [Am] is row 136 with offsets -3,0,4, giving
                    ' notes 57, 60 and 64 on ChordChannel1 to ChordChannel3. All notes start
                    ' together, sound for GateStep/8 of LengG, then stop together.
                    Case "["
                        Pointer += 1
                        Dim ToneName As String = MML.Substring(Pointer, MML.IndexOf("]", Pointer) - Pointer)
                        Pointer += ToneName.Length + 1
                        ' A name not in the list gives index -1; the ChordData lookup then throws,
                        ' and the general handler reports it and ends the tune.
                        Dim Number As Integer = Array.IndexOf(ChordName, ToneName)
                        Dim StrPlay() As String = ChordData(Number).Split(",")
                        For i As Integer = 0 To StrPlay.Length - 1
                            Number = Integer.Parse(StrPlay(i))
                            Number = (Octave * 12) + Number + Me.Modulation
                            If Number < 0 Or Number > 127 Then
                                Throw New MML_Exception("音階の指定に間違いが有ります！")
                            Else
                                ' The i-th offset goes to the i-th chord channel, not to the
                                ' tune's own channel; a row has at most five offsets and there are
                                ' five chord channels, so every note has a channel.
                                StrPlay(i) = Volume.ToString("X") & Number.ToString("X").PadLeft(2, "0") & "9" & ChordChannel(i)
                                Call midiOutShortMsg(HDL, Convert.ToInt32(StrPlay(i), 16))
                            End If
                        Next
                        ' Chords always last LengG; no length number is read after ], so digits
                        ' there end the tune at the next pass.
                        System.Threading.Thread.Sleep(LengG * (GateStep / 8))
                        For i As Integer = 0 To StrPlay.Length - 1
                            StrPlay(i) = StrPlay(i).Substring(0, StrPlay(i).Length - 2) & "8" & ChordChannel(i)
                            Call midiOutShortMsg(HDL, Convert.ToInt32(StrPlay(i), 16))
                        Next
                        System.Threading.Thread.Sleep(LengG * ((8 - GateStep) / 8))
                    ' Plays a chord spelled out as letters: each letter, with an optional +, # or
                    ' -, becomes one note on the chord channel of the same position, up to five
                    ' notes. < and > shift the octave for the following notes of this chord only.
                    ' At octave 5, (CEG) gives 60, 64 and 67, and (C>C) gives 60 and 72. Like [,
                    ' it always lasts LengG.
                    Case "("
                        Pointer += 1
                        Dim ToneName As String = MML.Substring(Pointer, MML.IndexOf(")", Pointer) - Pointer)
                        Pointer += ToneName.Length + 1
                        Dim Number As Integer
                        Dim StrPlay(4) As String
                        Dim ArrChord(4) As Integer
                        Dim ArrOctave(4) As Integer
                        ArrOctave(0) = Octave
                        ArrOctave(1) = Octave
                        ArrOctave(2) = Octave
                        ArrOctave(3) = Octave
                        ArrOctave(4) = Octave
                        Dim I, J As Integer
                        I = 0
                        J = 0
                        While I < ToneName.Length
                            Dim StrTargetChar As String = ToneName.Substring(I, 1).ToUpper
                            I += 1
                            Select Case StrTargetChar
                                Case "A" To "G"
                                    ' Only the plain letter is looked up in ScaleChar, so this
                                    ' index is the letter's semitone above C.
                                    ArrChord(J) = Array.IndexOf(ScaleChar, StrTargetChar)
                                    If I < ToneName.Length Then
                                        If "#+-".IndexOf(ToneName.Substring(I, 1)) >= 0 Then
                                            ' An accidental moves the letter by a semitone, so E+
                                            ' is F and C- is the B below.
                                            ArrChord(J) += If(ToneName.Substring(I, 1) = "-", -1, 1)
                                            I += 1
                                        End If
                                    End If
                                    J += 1
                                Case "<"
                                    ' Shifts the octave of note J and every later note; notes
                                    ' already read and the tune's own Octave are not changed.
                                    For k As Integer = J To 4
                                        ArrOctave(k) -= 1
                                    Next
                                Case ">"
                                    For k As Integer = J To 4
                                        ArrOctave(k) += 1
                                    Next
                                Case Else
                                    Throw New MML_Exception("未対応文字：" & MML.Substring(Pointer, 1) & "(" & Asc(MML.Substring(Pointer, 1)).ToString & ")")
                            End Select
                        End While
                        For K As Integer = 0 To J - 1
                            Number = (ArrOctave(K) * 12) + ArrChord(K) + Me.Modulation
                            If Number < 0 Or Number > 127 Then
                                Throw New MML_Exception("音階の指定に間違いが有ります！")
                            Else
                                StrPlay(K) = Volume.ToString("X") & Number.ToString("X").PadLeft(2, "0") & "9" & ChordChannel(K)
                                Call midiOutShortMsg(HDL, Convert.ToInt32(StrPlay(K), 16))
                            End If
                        Next
                        System.Threading.Thread.Sleep(LengG * (GateStep / 8))
                        For K As Integer = 0 To J - 1
                            StrPlay(K) = StrPlay(K).Substring(0, StrPlay(K).Length - 2) & "8" & ChordChannel(K)
                            Call midiOutShortMsg(HDL, Convert.ToInt32(StrPlay(K), 16))
                        Next
                        System.Threading.Thread.Sleep(LengG * ((8 - GateStep) / 8))
                    ' Any character with no command, including unread digits and lowercase letters
                    ' kept by the case protection, such as m, ends the tune with the character and
                    ' its code.
                    Case Else
                        Throw New MML_Exception("未対応文字：" & MML.Substring(Pointer, 1) & "(" & Asc(MML.Substring(Pointer, 1)).ToString & ")")
                End Select
            End While
        Catch ex As MML_Exception
            MessageBox.Show(ex.Message, "MML Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Returns the run of digit characters starting at Ptr, or an empty string when Ptr is at the
    ''' end or on a non-digit; for "C16." read from index 1, it returns "16". It does not move the
    ''' caller's pointer, so callers add the returned length themselves once the value has passed
    ''' their range check.
    ''' </summary>
    Private Function GetNumber(ByVal MML As String, ByVal Ptr As Integer) As String
        Dim Len As Integer = 0
        Dim TmpCode As String
        Dim StrNumber As String = ""
        While Ptr + Len < MML.Length
            TmpCode = MML.Substring(Ptr + Len, 1)
            Select Case TmpCode
                Case "0" To "9" '音長の場合数値置換
                    StrNumber &= TmpCode
                Case Else
                    Exit While
            End Select
            Len += 1
        End While
        Return StrNumber
    End Function
End Class
