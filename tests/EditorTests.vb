''' <summary>
''' Drives the main window and its editors end to end against a ROM file that MakeRom builds,
''' raising control events through their On methods by name so the form handlers run as they would
''' for a user. AnswerNextDialog gives the reply to the next modal window a step opens, so pickers
''' and message boxes don't block. Editors are reached through the main window's fields, and the
''' layout palette through the shared frmLayout.Categories, so each test sets the palette it relies
''' on. Saved files are read back to check that edits reach the bytes on disk.
''' </summary>
Public Class EditorTests

    <Fact>
    Public Sub LayoutEditor_PaintsAndFillsStrips_AndTheMainWindowFollows()
        Dim Rom As String = MakeRom()
        Dim Form As DraroRiaForm = StartMainForm(Rom)
        Form.SelectScreen(35)
        ' Raising the toolbar's ButtonClick runs mnuLayoutEditor_Click, which loads the selected
        ' screen's layout, 35 here, before showing the editor.
        Raise(Form.tbEdit, "OnButtonClick", New ToolBarButtonClickEventArgs(Form.tbbSendToLayout))
        Dim Editor As frmLayout = Form.LayoutEditor
        Assert.True(Editor.Visible)
        Assert.Equal("35", Editor.txtLayoutIndex.Text)
        ' A Linear palette puts combo n in slot n, so the slot clicked next is also the combo
        ' number the label shows.
        frmLayout.Categories = New ComboTable(ComboTable.PredefinedComboSet.Linear)
        ' Palette slot 34 is row 1, column 2.
        Mouse(Editor.picCombos, "OnMouseDown", MouseButtons.Left, 2 * 8 + 3, 90 + 5)
        ' The click at (19, 95) gives column 19 \ 8 = 2 and row 95 \ 90 = 1, so slot 2 + 1 * 32 =
        ' 34.
        Assert.Equal("34", Editor.lblSelection.Text)

        ' A stroke from strip 2 to strip 3; screen 35 has a brown border.
        Mouse(Editor.picLayout, "OnMouseDown", MouseButtons.Left, 37, 10)
        ' With 16 pixels a strip, x = 37 falls in strip 37 \ 16 = 2 and x = 50 in strip 50 \ 16 =
        ' 3, so the stroke covers both.
        Mouse(Editor.picLayout, "OnMouseMove", MouseButtons.Left, 50, 10)
        Mouse(Editor.picLayout, "OnMouseUp", MouseButtons.Left, 50, 10)
        ' The first index of RomData is the strip and the second the layout.
        Assert.Equal(34, OverworldData.RomData(2, 35))
        Assert.Equal(34, OverworldData.RomData(3, 35))
        ' The main window's screen picture already shows the new combo: the pixel at x = 48 is
        ' strip 3's top square, taken from the brown sheet because the border colour chooses that
        ' sheet.
        Assert.Equal(SquareColor(Form.picSheetBrown.Image, Combo.ComboTable(34, 0)), CType(Form.picScreen.Image, Bitmap).GetPixel(3 * 16, 0))

        ' The strip menu's Fill With This Combo, for strip 0 (Mono's menu itself waits for a user).
        Editor.cmnLandscapeFillthis.PerformClick()
        ' Each of the 16 strips must now hold strip 0's combo.
        For c As Integer = 0 To 15
            Assert.Equal(OverworldData.RomData(0, 35), OverworldData.RomData(c, 35))
        Next
        ' Opened again, the ROM's own layout is shown.
        Form.OpenRom(Rom)
        ' OpenRom clicks cmdShow while the editor is visible, so the picture is redrawn from the
        ' reread layout on the large tile sheet.
        Assert.Equal(SquareColor(Editor.TileSourceLarge.Image, Combo.ComboTable(OverworldData.RomData(3, 35), 0)), CType(Editor.picLayout.Image, Bitmap).GetPixel(3 * 16, 0))
    End Sub

    <Fact>
    Public Sub LayoutEditor_PrevWrapsAndATypedIndexIsClamped()
        Dim Form As DraroRiaForm = StartMainForm(MakeRom())
        Form.mnuLayoutEditor.PerformClick()
        Dim Editor As frmLayout = Form.LayoutEditor
        Editor.LoadLayout(0)
        Editor.cmdPrev.PerformClick()
        ' Prev from layout 0 wraps to 123, the last of the 124 layouts, and Next from 123 wraps
        ' back to 0.
        Assert.Equal("123", Editor.txtLayoutIndex.Text)
        Editor.cmdNext.PerformClick()
        Assert.Equal("0", Editor.txtLayoutIndex.Text)
        ' A typed index above the range is clamped to 123 when the box loses focus.
        Editor.txtLayoutIndex.Text = "200"
        Raise(Editor.txtLayoutIndex, "OnLostFocus", EventArgs.Empty)
        Assert.Equal("123", Editor.txtLayoutIndex.Text)
    End Sub

    <Fact>
    Public Sub ComboPalette_ModifyPasteAndPasteTable()
        Dim Form As DraroRiaForm = StartMainForm(MakeRom())
        Form.mnuLayoutEditor.PerformClick()
        Dim Editor As frmLayout = Form.LayoutEditor
        ' The Linear palette makes a picker position map straight to a combo number.
        frmLayout.Categories = New ComboTable(ComboTable.PredefinedComboSet.Linear)

        ' Modify slot 0 through the picker: combo 200 is row 6, column 8 there.
        AnswerNextDialog(Sub(f) Mouse(CType(f, ComboForm).picCombos, "OnMouseUp", MouseButtons.Left, 8 * 8 + 2, 6 * 90 + 2))
        ' The picker click at (66, 542) gives column 8 and row 6, so combo 8 + 6 * 32 = 200 goes
        ' into slot 0, and CombosSaved turns False so Settings will save the palette.
        Editor.cmnComboModify.PerformClick()
        Assert.Equal(200, frmLayout.Categories(0))
        Assert.False(Combo.CombosSaved)
        ' Closed without a pick, the picker keeps the current combo.
        AnswerNextDialog(Sub(f) f.Close())
        ' GetCombo stores the current combo before ShowDialog and only a MouseUp changes it, so
        ' closing the picker returns 7.
        Assert.Equal(7, New ComboForm(Editor.TileSourceSmall.Image).GetCombo(7))

        ' x = 40 is slot 5 in row 0, which holds combo 5 under Linear; Paste then copies it into
        ' slot 0.
        Mouse(Editor.picCombos, "OnMouseDown", MouseButtons.Left, 5 * 8, 0)
        Editor.cmnComboPaste.PerformClick()
        Assert.Equal(5, frmLayout.Categories(0))

        ' Paste Combo Table is offered only while the clipboard holds text.
        Clipboard.Clear()
        ' The popup handler decides whether Paste Combo Table is enabled, so it has to run after
        ' each clipboard change.
        Raise(Editor.cmnCombo, "OnPopup", EventArgs.Empty)
        Assert.False(Editor.cmnComboPasteTable.Enabled)
        Editor.cmnComboCopytable.PerformClick()
        ' ToString gives two hex digits for each of the 256 slots, 512 in all.
        Dim Copied As String = frmLayout.Categories.ToString
        Assert.Equal(Copied, Clipboard.GetText())
        Raise(Editor.cmnCombo, "OnPopup", EventArgs.Empty)
        Assert.True(Editor.cmnComboPasteTable.Enabled)
        ' This text is not 512 hex digits, so the ComboTable text constructor throws; the editor
        ' shows a message and the palette stays as copied.
        Clipboard.SetDataObject("not a combo table")
        Dim Told As Boolean = False
        AnswerNextDialog(Sub(f)
                             Told = True
                             f.DialogResult = DialogResult.OK
                         End Sub)
        Editor.cmnComboPasteTable.PerformClick()
        Assert.True(Told)
        Assert.Equal(Copied, frmLayout.Categories.ToString)
        Clipboard.SetDataObject(New ComboTable().ToString)
        Editor.cmnComboPasteTable.PerformClick()
        Assert.Equal(New ComboTable().ToString, frmLayout.Categories.ToString)
    End Sub

    <Fact>
    Public Sub TextEditor_WritesAValidLineAndRefusesAnOverlongOne()
        Dim Rom As String = MakeRom()
        Dim Form As DraroRiaForm = StartMainForm(Rom)
        Form.mnuTextEditor.PerformClick()
        Dim Editor As GameText = Form.TextEditor
        Editor.cboTextSelect.SelectedIndex = 0
        Assert.Equal(OverworldData.ConvertToAscii(9, 43), Editor.txtEdit.Text)
        Editor.txtEdit.Text = "IT'S SAFE"
        Raise(Editor.txtEdit, "OnLeave", EventArgs.Empty)
        ' The stored line is 43 characters: the 9 typed, 33 underscores and a closing space.
        Assert.Equal("IT'S SAFE" & New String("_"c, 33) & " ", OverworldData.ConvertToAscii(9, 43))

        Dim Before() As Byte = CType(OverworldData.GameText.Clone(), Byte())
        Editor.txtEdit.Text = New String("A"c, 44)
        ' 44 characters exceed the 43 the line holds, so the status bar reports it and GameText is
        ' left unchanged.
        Raise(Editor.txtEdit, "OnLeave", EventArgs.Empty)
        Assert.Contains("too long", Editor.statusDisplay.Text)
        Assert.Equal(Before, OverworldData.GameText)
        Form.SaveRom()
        ' "I" is code 18, at TextStart - 1 + 9.
        Assert.Equal(18, IO.File.ReadAllBytes(Rom)(16467 + 9))
    End Sub

    <Fact>
    Public Sub ShopEditor_WritesAnItemAndClampsAPrice()
        Dim Rom As String = MakeRom()
        Dim Form As DraroRiaForm = StartMainForm(Rom)
        Form.mnuShopEditor.PerformClick()
        Dim Editor As Shops = Form.ShopEditor
        Editor.Shop3.Combo.SelectedIndex = 5
        ' Shop3 edits item slot 2 of ShopItem.
        Assert.Equal(5, OverworldData.ShopItem(2))
        Editor.txtPrice1.Text = "300"
        Raise(Editor.txtPrice1, "OnLostFocus", EventArgs.Empty)
        ' 300 does not fit a byte, so the price is clamped to 255 when the box loses focus.
        Assert.Equal("255", Editor.txtPrice1.Text)
        Form.SaveRom()
        Dim Saved() As Byte = IO.File.ReadAllBytes(Rom)
        ' The saved byte keeps the top two bits of the original and takes the item in the low six:
        ' an original &HC7 would become &HC5.
        Assert.Equal((MakeRomImage()(99895 + 2) And &HC0) Or 5, Saved(99895 + 2))
        Assert.Equal(255, Saved(99955))
    End Sub

    <Fact>
    Public Sub LevelNumbers_RelabelTheCaveListAndAreSaved()
        Dim Rom As String = MakeRom()
        Dim Data() As Byte = MakeRomImage()
        Dim Form As DraroRiaForm = StartMainForm(Rom)
        Assert.Equal("Level " & Data(&H19417 + 40) & " [" & Data(&H1817F + 10) & "]", Form.cboCave.Items(1))
        Form.mnuLevelNumbers.PerformClick()
        Form.LevelEditor.txtLevel00.Text = "7"
        Raise(Form.LevelEditor.txtLevel00, "OnLostFocus", EventArgs.Empty)
        ' Changing a level number relabels cave item 1 at once, without reopening the ROM.
        Assert.Equal("Level 7 [" & Data(&H1817F + 10) & "]", Form.cboCave.Items(1))
        Form.SaveRom()
        Assert.Equal(7, IO.File.ReadAllBytes(Rom)(&H19417 + 40))
        ' The editor's default property takes the slot, then the quest row.
        Form.LevelEditor(2, 1) = 6
        ' The box name carries the quest row first and then the slot, so (2, 1) lands in
        ' txtLevel12.
        Assert.Equal("6", Form.LevelEditor.txtLevel12.Text)
        Assert.Equal(6, Form.LevelEditor(2, 1))
    End Sub

    <Fact>
    Public Sub OverworldMap_DrawsEveryScreenInItsColours_AndSavesIt()
        Dim Form As DraroRiaForm = StartMainForm(MakeRom())
        Form.mnuShowMap.PerformClick()
        Dim Map As Bitmap = CType(Form.MapWindow.picMap.Image, Bitmap)
        ' 16 screens of 256 pixels across give 4096, and 8 screens of 176 pixels down give 1408.
        Assert.Equal(New Size(4096, 1408), Map.Size)
        ' Screen 35 is column 3, row 2: layout 35, a brown border and a grey inside.
        Assert.Equal(SquareColor(Form.picSheetBrown.Image, Combo.ComboTable(OverworldData.RomData(0, 35), 0)), Map.GetPixel(3 * 256, 2 * 176))
        ' The pixel at (32, 32) inside the screen is strip 2's row 2, an inside square, so it
        ' comes from the grey sheet.
        Assert.Equal(SquareColor(Form.picSheetGrey.Image, Combo.ComboTable(OverworldData.RomData(2, 35), 2)), Map.GetPixel(3 * 256 + 32, 2 * 176 + 32))

        ' A bitmap starts with "BM", a JPEG with &HFF &HD8. The folder is new, so the dialog lists
        ' nothing.
        Dim Folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        ' Filter index 1 saves a bitmap and 2 a JPEG.
        For Each Kind As Integer In New Integer() {1, 2}
            Dim Saved As String = IO.Path.Combine(Folder, "map" & If(Kind = 1, ".bmp", ".jpg"))
            Form.MapWindow.cdgSave.FileName = Saved
            Form.MapWindow.cdgSave.FilterIndex = Kind
            AnswerNextDialog(Sub(f) Press(f, "Save"))
            ' Clicking Label1 opens the save dialog, which the reply answers by pressing Save.
            Raise(Form.MapWindow.Label1, "OnClick", EventArgs.Empty)
            Assert.Equal(If(Kind = 1, &H42, &HFF), CInt(IO.File.ReadAllBytes(Saved)(0)))
        Next
    End Sub

    <Fact>
    Public Sub IpsPatch_ReproducesAnEdit_AndABadPatchIsRefused()
        Dim Edited As String = MakeRom(), Original As String = MakeRom(), Patch As String = IO.Path.GetTempFileName()
        Dim Form As DraroRiaForm = StartMainForm(Edited)
        Form.SelectScreen(35)
        ' Setting the control writes through ScreenProperty_Changed to screen 35's layout, which
        ' SaveRom then stores.
        Form.numLandscape.Value = 5
        Form.SaveRom()
        Form.CreatePatch(Original, Patch)
        Form.OpenRom(Original)
        Form.ApplyPatch(Patch)
        ' Applying the patch to the original must reproduce the edited file byte for byte.
        Assert.Equal(IO.File.ReadAllBytes(Edited), IO.File.ReadAllBytes(Original))
        Form.SelectScreen(35)
        Assert.Equal(5, CInt(Form.numLandscape.Value))

        IO.File.WriteAllText(Patch, "NOT A PATCH")
        Dim Title As String = Nothing
        AnswerNextDialog(Sub(f)
                             Title = f.Text
                             f.DialogResult = DialogResult.OK
                         End Sub)
        ' ApplyPatch catches the failure and shows its message under this title; the ROM file
        ' stays unchanged.
        Form.ApplyPatch(Patch)
        Assert.Equal("Apply IPS Patch", Title)
        Assert.Equal(IO.File.ReadAllBytes(Edited), IO.File.ReadAllBytes(Original))

        ' A run of 65002 bytes, longer than one record, that lasts to the end of the file.
        Dim Changed() As Byte = IO.File.ReadAllBytes(Original)
        For i As Integer = Changed.Length - 65002 To Changed.Length - 1
            Changed(i) = Changed(i) Xor 1
        Next
        IO.File.WriteAllBytes(Original, Changed)
        ' The open ROM is now the changed file and the edited one serves as the original, so the
        ' patch turns the edited bytes into Changed.
        Form.CreatePatch(Edited, Patch)
        Dim Patched As New IO.MemoryStream(IO.File.ReadAllBytes(Edited))
        Ips.ApplyIps(New IO.MemoryStream(IO.File.ReadAllBytes(Patch)), Patched)
        Assert.Equal(Changed, Patched.ToArray())

        ' A zero length starts a run record: a 2-byte count and the byte it repeats.
        Patched = New IO.MemoryStream(New Byte(63) {})
        ' The bytes are the PATCH header, a run record at offset 16 with size 0, count 5 and value
        ' &HAB, a 1-byte record at offset 32 holding &HCD, then EOF; so bytes 16 to 20 and 32
        ' change.
        Ips.ApplyIps(New IO.MemoryStream(New Byte() {&H50, &H41, &H54, &H43, &H48, 0, 0, 16, 0, 0, 0, 5, &HAB, 0, 0, 32, 0, 1, &HCD, &H45, &H4F, &H46}), Patched)
        Dim Expected(63) As Byte
        For i As Integer = 16 To 20
            Expected(i) = &HAB
        Next
        Expected(32) = &HCD
        Assert.Equal(Expected, Patched.ToArray())
    End Sub

    <Fact>
    Public Sub UnusedLayouts_ListsTheLayoutsNoScreenUses()
        Dim Form As DraroRiaForm = StartMainForm(MakeRom())
        ' Every layout is used, &H7B by screen 123, until screen 10 leaves layout 10 for 11.
        Form.SelectScreen(10)
        Form.numLandscape.Value = 11
        Dim Title As String = Nothing
        AnswerNextDialog(Sub(f)
                             Title = f.Text
                             f.DialogResult = DialogResult.OK
                         End Sub)
        Form.mnuUnusedLayouts.PerformClick()
        Assert.Equal("Unused Layouts", Title)
        ' Once screen 10 moves to layout 11, only layout 10 is left unused, which the list gives
        ' in hex as "A" followed by a space.
        Assert.Equal("A ", Screen.UnusedLayouts())
    End Sub

    <Fact>
    Public Sub HelpIcons_OpenQuikHelpWithTheirEditorsText()
        Dim Form As DraroRiaForm = StartMainForm()
        Raise(Form.LayoutEditor.picHelp, "OnClick", EventArgs.Empty)
        ' Each help icon shows the shared QuikHelp form with its own editor's text, and the second
        ' click reuses that form.
        Assert.True(QuikHelp.HelpForm.Visible)
        Assert.StartsWith("Layout Editor", QuikHelp.HelpForm.lblHelp.Text)
        Raise(Form.TextEditor.picHelp, "OnClick", EventArgs.Empty)
        Assert.StartsWith("Text Editor", QuikHelp.HelpForm.lblHelp.Text)
    End Sub
End Class
