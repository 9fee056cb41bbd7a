''' <summary>
''' Drives the main window against a made-up ROM written to a temporary file. Each test starts a
''' fresh form, then acts through its controls, mouse events and menu items, and checks both the
''' window state and the file's bytes. Message boxes are answered by a timer that AnswerNextDialog
''' queues just before the call that shows them, so that queueing must come first. The form, combo
''' tables and settings are reached through shared members, so one test's changes stay visible to
''' later code.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub OpenSelectEditSave_WritesTheScreensBytesAndNothingElse()
        Dim Rom As String = MakeRom()
        Dim Original() As Byte = IO.File.ReadAllBytes(Rom)
        Dim Form As DraroRiaForm = StartMainForm(Rom)
        ' Screen 1 is in mini-map cell (1, 0). With the 1-pixel margin and 8-pixel cells, that
        ' cell's corner is pixel (9, 1), and the made-up ROM gives screen 1 the colour 1 And 3 =
        ' 1.
        Assert.Equal(Drawing.GetColor(1), CType(Form.picMap.Image, Bitmap).GetPixel(9, 1))

        ' Cell (3, 2) of the mini-map is screen 35, layout 35; showing it writes nothing.
        Dim Hash As String = Screen.CreateDataHash()
        ' Clicks the centre of cell (3, 2), at x = 1 + 3 * 8 + 4 = 29 and y = 21. With 16 cells
        ' per row, that cell is screen 2 * 16 + 3 = 35.
        Mouse(Form.picMap, "OnMouseDown", MouseButtons.Left, 1 + 3 * 8 + 4, 1 + 2 * 8 + 4)
        Assert.Equal(35, CInt(Form.numLandscape.Value))
        Assert.Equal(Hash, Screen.CreateDataHash())
        Assert.Equal("", Form.lblWarning.Text)
        ' Pixel (33, 33) is the corner of cell (4, 4). Selecting there leaves a palettes warning,
        ' which screen 35 did not, so SelectScreen(35) follows to go back to that screen.
        Mouse(Form.picMap, "OnMouseDown", MouseButtons.Left, 1 + 4 * 8, 1 + 4 * 8)
        Assert.Contains("palettes", Form.lblWarning.Text)
        Form.SelectScreen(35)

        Form.numLandscape.Value = 5
        Form.cboBorderColor.SelectedIndex = ScreenColor.Green
        Form.numEnemyCount.Value = 3
        Form.cboCave.SelectedIndex = 9
        Form.chkSecret2.Checked = Not Form.chkSecret2.Checked
        ' The new green border shows at once in screen 35's mini-map cell.
        Assert.Equal(Drawing.GetColor(2), CType(Form.picMap.Image, Bitmap).GetPixel(1 + 3 * 8, 1 + 2 * 8))
        ' The screen picture is redrawn from layout 5, so its top-left pixel matches the top
        ' square of layout 5's first combo in the green tile sheet.
        Dim TopLeft As Integer = Combo.ComboTable(OverworldData.RomData(0, 5), 0)
        Assert.Equal(SquareColor(Form.picSheetGreen.Image, TopLeft), CType(Form.picScreen.Image, Bitmap).GetPixel(0, 0))
        ' Setting the enemy count redraws the enemy bitmap; its pixel (40, 8) must match the first
        ' pixel of simple enemy square 0.
        Assert.Equal(SquareColor(Form.picEnemySimple.Image, 0), Enemies.EnemyBitmap.GetPixel(40, 8))
        Form.SaveRom()

        Dim Expected() As Byte = CType(Original.Clone(), Byte())
        ' Each edit lands in its own byte of screen 35: layout 5, border colour 2 in the low two
        ' bits, enemy count 3 in the top two bits, cave 9 above the two inside-colour bits, and
        ' the second secret as bit 6.
        Expected(&H18590 + 35) = 5
        Expected(&H18410 + 35) = (Original(&H18410 + 35) And &HFC) Or 2
        Expected(&H18510 + 35) = Original(&H18510 + 35) Or &HC0
        Expected(&H18490 + 35) = (Original(&H18490 + 35) And 3) Or (9 * 4)
        Expected(&H18690 + 35) = Original(&H18690 + 35) Xor &H40
        ' Comparing the whole file proves that the save wrote only these five bytes.
        Assert.Equal(Expected, IO.File.ReadAllBytes(Rom))

        ' Reopening the file reads the saved values back.
        Form.OpenRom(Rom)
        Form.SelectScreen(35)
        Assert.Equal(5, CInt(Form.numLandscape.Value))
        Assert.Equal(9, Form.cboCave.SelectedIndex)
    End Sub

    <Fact>
    Public Sub OpenRom_TooShortFile_GivesAMessageAndLoadsNoRom()
        ' A ROM is loaded first, so the asserts show that a failed open also drops the ROM already
        ' loaded.
        Dim Form As DraroRiaForm = StartMainForm(MakeRom())
        Dim ShortRom As String = IO.Path.GetTempFileName()
        IO.File.WriteAllBytes(ShortRom, New Byte(95999) {})
        Dim Title As String = Nothing
        ' The error box is answered before OpenRom shows it, and its title is captured for the
        ' check.
        AnswerNextDialog(Sub(f)
                             Title = f.Text
                             f.DialogResult = DialogResult.OK
                         End Sub)
        Form.OpenRom(ShortRom)
        Assert.Equal("Open ROM", Title)
        ' With no ROM loaded, saving and the screen group are disabled and the title has no file
        ' name.
        Assert.False(Form.mnuSave.Enabled)
        Assert.False(Form.grpScreen.Enabled)
        Assert.Equal("DraroRia", Form.Text)
    End Sub

    <Fact>
    Public Sub OpenRom_ComboFlagsGatherEveryRow()
        ' Combo 5 holds an entrance (12) in row 7 and a pushable rock (38) in row 10.
        Dim Data() As Byte = MakeRomImage()
        ' Row 10 of combo 5 is at 89064 + 5 * 11 + 10. Putting 38 there shows that the flags are
        ' gathered from every row.
        Data(89064 + 5 * 11 + 10) = 38
        Dim Rom As String = MakeRom()
        IO.File.WriteAllBytes(Rom, Data)
        StartMainForm(Rom)
        Assert.Equal(OverworldData.ComboProperties.Enterance Or OverworldData.ComboProperties.SecretEnterance Or OverworldData.ComboProperties.PushableRockOrGrave, OverworldData.ComboDetails(5))
    End Sub

    <Fact>
    Public Sub ConfirmDiscard_AsksOnlyAfterAChange_AndYesSaves()
        Dim Rom As String = MakeRom()
        Dim Form As DraroRiaForm = StartMainForm(Rom)
        Dim Asked As Integer = 0
        Dim Answer As DialogResult
        Dim Ask As Action(Of Form) = Sub(f)
                                         Asked += 1
                                         f.DialogResult = Answer
                                     End Sub
        ' With nothing changed, ConfirmDiscard returns True without a dialog, so Asked stays 0.
        Assert.True(Form.ConfirmDiscard())

        Form.chkZora.Checked = Not Form.chkZora.Checked
        Answer = DialogResult.Cancel
        AnswerNextDialog(Ask)
        ' Cancel keeps the edits and returns False.
        Assert.False(Form.ConfirmDiscard())
        Answer = DialogResult.No
        AnswerNextDialog(Ask)
        ' No goes on without writing, so the file still equals the made-up image. The change stays
        ' pending, so the next call asks again.
        Assert.True(Form.ConfirmDiscard())
        Assert.Equal(MakeRomImage(), IO.File.ReadAllBytes(Rom))
        Answer = DialogResult.Yes
        AnswerNextDialog(Ask)
        ' Yes saves, so the file now differs from the made-up image.
        Assert.True(Form.ConfirmDiscard())
        Assert.NotEqual(MakeRomImage(), IO.File.ReadAllBytes(Rom))
        Assert.Equal(3, Asked)
        ' After the save nothing is pending, so no dialog appears; one would find no answer
        ' queued.
        Assert.True(Form.ConfirmDiscard())
    End Sub

    <Fact>
    Public Sub Settings_KeepTheLayoutEditorsPaletteAndOptions()
        Dim Form As DraroRiaForm = StartMainForm(MakeRom())
        Dim Palette As frmLayout = Form.LayoutEditor
        ' Both palette resets ask for confirmation, which is answered OK, and each result must
        ' survive serialising the settings as the combo table's text.
        For Each Reset As MenuItem In New MenuItem() {Palette.cmnComboClear, Palette.cmnComboResetDefault}
            AnswerNextDialog(Sub(f) f.DialogResult = DialogResult.OK)
            Reset.PerformClick()
            Form.Settings.Serialize()
            Assert.Equal(frmLayout.Categories.ToString, Settings.Deserialize().ComboTable.ToString)
        Next
        Assert.Equal(64, frmLayout.Categories(1))

        Dim Shown As Boolean = Form.mnuShowEditToolbar.Checked
        Form.mnuShowEditToolbar.PerformClick()
        Form.mnuShowInTaskbar.PerformClick()
        Assert.Equal(Not Shown, Form.tbEdit.Visible)
        ' The taskbar option also reaches other windows, such as the level editor.
        Assert.Equal(Form.Settings.ShowAllWindowsInTaskbar, Form.LevelEditor.ShowInTaskbar)
        Form.Settings.Serialize()
        Assert.Equal(Not Shown, Settings.Deserialize().ShowEditToolbar)
        Assert.Equal(Form.Settings.ShowAllWindowsInTaskbar, Settings.Deserialize().ShowAllWindowsInTaskbar)
    End Sub
End Class
