Imports System.IO
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Reads what the winmm stand-in records: one line per short message, "ms HEX".
''' </summary>
Public Module Midi
    ' Set before the first player opens the device, which reads MIDI_OUT once.
    Public ReadOnly OutFile As String = StartOut()

    Private Function StartOut() As String
        Dim F As String = Path.GetTempFileName()
        Environment.SetEnvironmentVariable("MIDI_OUT", F)
        Return F
    End Function

    Private Function Lines() As String()
        Using S As New FileStream(OutFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), R As New StreamReader(S)
            Return R.ReadToEnd().Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function

    ''' <summary>How many messages are recorded so far.</summary>
    Public Function Mark() As Integer
        Return Lines().Length
    End Function

    ''' <summary>The messages after From, once Count of them are there (or 5 s have passed), then
    ''' after a quiet 100 ms, so that extra messages show up too. Column 0 gives their times.</summary>
    Public Function Sent(ByVal From As Integer, ByVal Count As Integer, Optional ByVal Column As Integer = 1) As String()
        Dim Until As Date = Date.Now.AddSeconds(5)
        While Lines().Length - From < Count AndAlso Date.Now < Until
            Thread.Sleep(20)
        End While
        Thread.Sleep(100)
        ' A worker counts as busy until its completion reaches the message loop.
        Application.DoEvents()
        Return Lines().Skip(From).Select(Function(L) L.Split(" "c)(Column)).ToArray()
    End Function

    ''' <summary>Opens the editor as the program does: showing the form runs its Load.</summary>
    Public Function Open() As MMLED.MMLED
        Dim Ready As String = OutFile
        Dim F As New MMLED.MMLED
        F.Show()
        Application.DoEvents()
        Return F
    End Function

    Public Function NewPlayer() As Squid.MML
        Dim Ready As String = OutFile
        Dim P As New Squid.MML
        P.Tempo = 240
        Return P
    End Function
End Module
