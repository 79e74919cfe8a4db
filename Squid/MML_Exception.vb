''' <summary>
''' A fault in a tune, or a missing MIDI device; the message says which.
''' </summary>
Public Class MML_Exception
    Inherits Exception

    Public Sub New(ByVal Message As String)
        MyBase.New(Message)
    End Sub
End Class
