''' <summary>
''' The ROM's 256 combos: ComboTable(combo, row) is the square (0 to 63) of each of a combo's 11
''' rows.
''' </summary>
Module Combo
    Public ComboTable(255, 10) As Byte

    ''' <summary>
    ''' True until the layout editor changes the combo palette; Settings then saves the editor's
    ''' palette.
    ''' </summary>
    Public CombosSaved As Boolean = True

    ''' <summary>
    ''' File offset of the column definitions, just after the 124 layouts of 16 bytes.
    ''' </summary>
    Private Const ColumnStart As Integer = 89064

    ''' <summary>
    ''' A byte with bit 7 set starts a combo, and combo n starts at the n-th such byte. The low 6
    ''' bits give a row's square, and bit 6 repeats it on the next row. A combo takes 11 rows,
    ''' reading on into the bytes that follow whatever their bit 7. An image too short for the
    ''' block throws.
    ''' </summary>
    Sub ReadData(ByVal Stream As System.IO.Stream)
        ' 256 combos of at most 11 bytes each.
        Dim Data(256 * 11 - 1) As Byte, Start As Integer = -1, Pos As Integer, Row As Integer
        Stream.Seek(ColumnStart, IO.SeekOrigin.Begin)
        If Stream.Read(Data, 0, Data.Length) < Data.Length Then Throw New IO.EndOfStreamException("The image ends inside the combo definitions.")
        For n As Integer = 0 To 255
            Do
                Start += 1
            Loop Until (Data(Start) And &H80) <> 0
            Pos = Start
            Row = 0
            Do While Row <= 10
                ComboTable(n, Row) = Data(Pos) And &H3F
                If (Data(Pos) And &H40) <> 0 AndAlso Row < 10 Then
                    Row += 1
                    ComboTable(n, Row) = Data(Pos) And &H3F
                End If
                Row += 1
                Pos += 1
            Loop
        Next
    End Sub
End Module
