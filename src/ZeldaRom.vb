Public Class ZeldaRom
    Private data() As Byte
    '----------------------------------------------
    Public Sub New(ByVal stream As IO.Stream)
        ' Stream must be seekable for Length to work; reading starts at its current position.
        ReDim data(stream.Length)
        stream.Read(data, 0, stream.Length)
    End Sub

End Class
