''' <summary>
''' Checks the start-up readers: Combo.ReadData building the combo table from the ROM stream,
''' ComboTable's text form and its predefined orderings, and Main opening the main window.
''' Combo.ComboTable is shared, so the Categorized test fills it before building the ordering from
''' it.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub ReadData_DoublesSquaresAndReadsOnIntoTheNextCombo()
        Dim Image(89064 + 256 * 11) As Byte
        ' Combo 0 gives six rows (5, 5, 6, 7, 7, 8) and takes five more from combo 1's bytes.
        Dim Block() As Byte = {&HC5, &H6, &H47, &H8, &H81, &H2, &H3, &H4, &H5, &H46}
        ' Bit 7 starts a combo and bit 6 doubles a square, and the square number is the low six
        ' bits: &HC5 gives 5, 5 and &H47 gives 7, 7.
        Block.CopyTo(Image, 89064)
        ' From offset 10 on, each byte starts combo n with square n And 63, so combos follow their
        ' start bytes rather than fixed 11-byte slots.
        For n As Integer = 2 To 255
            Image(89064 + 8 + n) = &H80 Or (n And 63)
        Next
        Combo.ReadData(New IO.MemoryStream(Image))
        Dim Rows(10) As Byte
        For r As Integer = 0 To 10
            Rows(r) = Combo.ComboTable(0, r)
        Next
        Assert.Equal(New Byte() {5, 5, 6, 7, 7, 8, 1, 2, 3, 4, 5}, Rows)
        ' Combo 1 doubles its last square and reads on into combo 2.
        Assert.Equal(6, Combo.ComboTable(1, 5))
        Assert.Equal(6, Combo.ComboTable(1, 6))
        Assert.Equal(2, Combo.ComboTable(1, 7))
        Assert.Equal(2, Combo.ComboTable(2, 0))
        ' Combo 255 starts at offset 8 + 255, with square 255 And 63 = 63.
        Assert.Equal(63, Combo.ComboTable(255, 0))
        ' A 90000-byte stream ends before all 256 combos are read.
        Assert.Throws(Of IO.EndOfStreamException)(Sub() Combo.ReadData(New IO.MemoryStream(New Byte(89999) {})))
    End Sub

    <Fact>
    Public Sub ComboTable_TextRoundTripAndBadTextThrows()
        Dim Linear As New ComboTable(ComboTable.PredefinedComboSet.Linear)
        Assert.Equal(200, Linear(200))
        Linear(3) = &HAB
        Dim Text As String = Linear.ToString
        ' Each entry is two hex digits, so 256 entries give 512 characters.
        Assert.Equal("000102AB04", Text.Substring(0, 10))
        Assert.Equal(Text, New ComboTable(Text).ToString)
        Assert.Equal(New String("0"c, 512), New ComboTable().ToString)
        ' Text that is two characters short, or that has a non-hex digit, is rejected.
        Assert.Throws(Of FormatException)(Function() New ComboTable(Text.Substring(2)))
        Assert.Throws(Of FormatException)(Function() New ComboTable("G" & Text.Substring(1)))
    End Sub

    <Fact>
    Public Sub ComboTable_CategorizedOrdersByTopSquareThenNumber()
        For n As Integer = 0 To 255
            Combo.ComboTable(n, 0) = 3 - (n And 3)
        Next
        Dim Categories As New ComboTable(ComboTable.PredefinedComboSet.Categorized)
        ' Top square 0 belongs to combos with n And 3 = 3, so slots 0 to 63 hold 3, 7, ..., 255.
        ' Slot 64 begins top square 1 with combo 2, and the last slot holds 252.
        Assert.Equal(3, Categories(0))
        Assert.Equal(7, Categories(1))
        Assert.Equal(2, Categories(64))
        Assert.Equal(252, Categories(255))
    End Sub

    <Fact>
    Public Sub Main_OpensTheMainWindowWithItsMenu()
        Dim Shown As DraroRiaForm = Nothing
        Dim CloseIt As EventHandler = Sub()
                                          Shown = DraroRiaForm.MainForm
                                          Shown.Close()
                                      End Sub
        ' The idle handler runs once Main's message loop is running, and it closes the window so
        ' that Main returns.
        AddHandler Application.Idle, CloseIt
        DraroRiaForm.Main()
        RemoveHandler Application.Idle, CloseIt
        Assert.NotNull(Shown)
        Assert.IsType(Of MagicForms.MainMenu)(Shown.Menu)
        Assert.NotNull(Shown.Settings)
    End Sub
End Class
