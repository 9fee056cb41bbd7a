Public Class ZeldaRom
    Private data() As Byte
    '----------------------------------------------
    Public Sub New(ByVal stream As IO.Stream)
        ' Stream must be seekable for Length to work; reading starts at its current position.
        ReDim data(stream.Length - 1)
        ' Read may return fewer bytes than asked, so it is called until the data is whole or the
        ' stream ends.
        Dim done As Integer, count As Integer
        Do
            count = stream.Read(data, done, data.Length - done)
            done += count
        Loop While count > 0 AndAlso done < data.Length
    End Sub

End Class
