Option Strict On
Option Explicit On

Imports System.IO

''' <summary>
''' Reads and writes IPS patches: the "PATCH" header, then records of a 3-byte big-endian offset, a
''' 2-byte big-endian length and that many data bytes, and finally the "EOF" marker.
''' </summary>
Public Class Ips
    Public Sub New()
    End Sub

    ''' <summary>
    ''' The five bytes every patch starts with. ApplyIps checks them one by one, and CreateIps
    ''' writes them first.
    ''' </summary>
    Private Shared ReadOnly PatchHeader As Byte() = {AscW("P"c), AscW("A"c), AscW("T"c), AscW("C"c), AscW("H"c)}

    Public Shared Sub ApplyIps(ByVal ipsStream As Stream, ByVal dest As Stream)
        Dim copyBuffer As Byte()
        Dim tempPatchHeader(4) As Byte
        ipsStream.Read(tempPatchHeader, 0, 5)

        For n As Integer = 0 To 4
            If tempPatchHeader(n) <> PatchHeader(n) Then
                Throw New ArgumentException("Stream does not contain a valid IPS patch " & _
                                            "(header is missing or malformed).", "ipsStream")
            End If
        Next n

        ' Offsets are 3 bytes, big-endian; bytes 01 02 03 give 1*65536 + 2*256 + 3 = 66051.
        Dim recordStartOffset As Integer = ipsStream.ReadByte() * 65536 + _
             ipsStream.ReadByte() * 256 + _
             ipsStream.ReadByte()

        Dim recordLength As Integer

        Try
            ' &H454F46 is the three marker bytes read as an offset, so a record can never start at
            ' that address.
            While recordStartOffset <> &H454F46
                ' End-of-file marker (in case you were wondering, yes, 
                ' we actually can patch ROMs bigger than 4 MB).

                ' Two-byte records seperately
                recordLength = ipsStream.ReadByte() * 256 + ipsStream.ReadByte()

                ' A zero length starts a run record: a 2-byte count, then the one byte it repeats.
                Dim runByte As Integer = -1
                If recordLength = 0 Then
                    recordLength = ipsStream.ReadByte() * 256 + ipsStream.ReadByte()
                    runByte = ipsStream.ReadByte()
                End If

                ' The buffer is reused across records and grows only when a record is bigger, to
                ' at least double its size; a 100-byte buffer and a 150-byte record give 200.
                If (copyBuffer Is Nothing) OrElse (copyBuffer.Length < recordLength) Then

                    Dim bufferSize As Integer = recordLength

                    If (copyBuffer IsNot Nothing) AndAlso (copyBuffer.Length * 2 > bufferSize) Then
                        bufferSize = copyBuffer.Length * 2
                    End If

                    ReDim copyBuffer(bufferSize - 1)

                End If

                ' Only the first recordLength bytes are written, so bytes left over from earlier,
                ' longer records do no harm. Read may return fewer bytes than asked, so it is
                ' called until the record is whole; a stream that ends first ends up below.
                If runByte = -1 Then
                    Dim copied As Integer = 0
                    While copied < recordLength
                        Dim count As Integer = ipsStream.Read(copyBuffer, copied, recordLength - copied)
                        If count = 0 Then Throw New EndOfStreamException()
                        copied += count
                    End While
                Else
                    For n As Integer = 0 To recordLength - 1
                        copyBuffer(n) = CByte(runByte)
                    Next n
                End If
                ' Each record seeks to an absolute offset, so dest must be seekable.
                dest.Seek(recordStartOffset, SeekOrigin.Begin)
                dest.Write(copyBuffer, 0, recordLength)

                ' Attempt to read the next record
                recordStartOffset = ipsStream.ReadByte() * 65536 + _
                     ipsStream.ReadByte() * 256 + _
                     ipsStream.ReadByte()

            End While

        Catch ex As Exception
            ' Any failure inside the loop, including one raised by dest, ends up as this message,
            ' and the original exception is not attached.
            Throw New ArgumentException("Stream does not contain a valid IPS " & _
                   "patch (stream ended without an EOF ({0x45, 0x4F, 0x46}) code).", "ipsStream")
        End Try
    End Sub

    Private Shared Function IsEndOfFile(ByVal data As Byte()) As Boolean
        Return data(0) = 0 AndAlso _
               data(1) = AscW("E"c) AndAlso _
               data(2) = AscW("O"c) AndAlso _
               data(2) = AscW("F"c)
    End Function

    ''' <summary>
    ''' Compares data against original byte by byte and writes one record per run of differing
    ''' bytes. Comparing stops at the end of the shorter stream.
    ''' </summary>
    Public Shared Sub CreateIps(ByVal data As Stream, ByVal original As Stream, ByVal output As Stream)
        output.Write(PatchHeader, 0, 5)

        Dim state As createState = createState.searchingForMatch
        Dim contextStream As MemoryStream = Nothing

        Dim dataByte As Integer = data.ReadByte()
        Dim originalData As Integer = original.ReadByte()

        While dataByte <> -1 AndAlso originalData <> -1

            If state = createState.searchingForMatch Then
                ' Looking for a difference to patch

                If dataByte <> originalData Then

                    ' Difference found, move to the scanningMatch state
                    contextStream = New MemoryStream()
                    contextStream.WriteByte(CByte(dataByte))
                    state = createState.scanningMatch

                    ' Write the address
                    Dim patchOffset As Integer
                    ' ReadByte has already moved past dataByte, so one is taken off to get its own
                    ' offset.
                    patchOffset = CInt(data.Position - 1)

                    ' Written big-endian in 3 bytes; 70000 gives 1, 17, 112. Only offsets below
                    ' 16,777,216 fit.
                    output.WriteByte(CByte((patchOffset \ 65536) Mod 256))
                    output.WriteByte(CByte((patchOffset \ 256) Mod 256))
                    output.WriteByte(CByte(patchOffset Mod 256))

                End If

            ElseIf state = createState.scanningMatch Then

                ' A run ends at the first matching byte, or at 65000 bytes so its length stays
                ' within the 2-byte field.
                If dataByte = originalData OrElse _
                   contextStream.Length >= 65000 Then

                    ' Lost the match sync,
                    ' Dump the contextStream into the output
                    output.WriteByte(CByte((contextStream.Length \ 256) Mod 256))
                    output.WriteByte(CByte(contextStream.Length Mod 256))
                    ' GetBuffer returns the whole internal array, which can be longer than the
                    ' data, so only Length bytes are copied.
                    output.Write(contextStream.GetBuffer(), 0, CInt(contextStream.Length))
                    state = createState.searchingForMatch
                    ' A run cut at 65000 bytes goes on in a new record from this same byte.
                    If dataByte <> originalData Then Continue While
                Else
                    ' Keep scanning
                    contextStream.WriteByte(CByte(dataByte))

                End If
            End If

            ' Read the next bytes (if any)
            dataByte = data.ReadByte()
            originalData = original.ReadByte()

        End While

        ' A run still open when both streams end is written out as well.
        If state = createState.scanningMatch Then
            output.WriteByte(CByte((contextStream.Length \ 256) Mod 256))
            output.WriteByte(CByte(contextStream.Length Mod 256))
            output.Write(contextStream.GetBuffer(), 0, CInt(contextStream.Length))
        End If

        ' ApplyIps reads records until it reaches this marker.
        output.Write(New Byte() {AscW("E"c), AscW("O"c), AscW("F"c)}, 0, 3)

    End Sub

    Private Enum createState As Integer
        searchingForMatch = 0
        scanningMatch = 1
    End Enum
End Class
