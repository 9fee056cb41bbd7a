''' <summary>
''' A layout editor that shows one of 124 layouts (0 to &amp;H7B) as sixteen vertical strips, each
''' 16 pixels wide. The combo for each strip is kept in OverworldData.RomData(strip, layout). A
''' palette drawn from the shared ComboTable Categories supplies SelectedCombo, and left-dragging
''' over the layout writes it into RomData and redraws that strip. Releasing the button notifies the
''' main form. Right-clicks, with Shift, Control or a context menu, edit palette slots or the
''' layout, and every palette edit redraws through FillComboSelector and sets Combo.CombosSaved to
''' False. All drawing goes into off-screen bitmaps through Graphics objects made once, and the
''' picture boxes show those bitmaps after Load, so each draw needs a Refresh or Invalidate to
''' appear.
''' </summary>
Public Class frmLayout

#Region "Variable declarations and initialization"
    ''' <summary>
    ''' Kept within 0..&amp;H7B by ValidateScreen and the Prev/Next wrap, but LoadLayout stores
    ''' whatever index it is given.
    ''' </summary>
    Dim currentLayoutIndex As Integer

    ''' <summary>
    ''' The combo value painted into layouts, read from Categories or RomData; it is written back
    ''' with CByte, so it must fit 0..255.
    ''' </summary>
    Private SelectedCombo As Integer

    ''' <summary>
    ''' Created in Load; Control+right-click on the palette and the Modify menu item both depend on
    ''' it.
    ''' </summary>
    Private m_ComboSelector As ComboForm

    ' these are for screen drawing
    Private bmpComboSelectorBitmap As New Bitmap(256, 718)
    ''' <summary>
    ''' Sixteen strips at 16 pixels fill 256 pixels, which is why the mouse handlers ignore X
    ''' outside 0..255.
    ''' </summary>
    Private bmpLayout As New Bitmap(260, 178)
    ''' <summary>
    ''' Holds the preview of the selected combo drawn at scale 8.
    ''' </summary>
    Private bmpSelection As New Bitmap(8, 88)
    ''' <summary>
    ''' These Graphics objects live for the whole form and draw straight into the bitmaps above.
    ''' </summary>
    Private GComboSelectorBitmap As Graphics = Graphics.FromImage(bmpComboSelectorBitmap)
    Private gLayout As Graphics = Graphics.FromImage(bmpLayout)
    Private GSelection As Graphics = Graphics.FromImage(bmpSelection)

    ' context menu:
    Private RightClickedCombo As Integer

    ''' <summary>
    ''' Shared by every instance and replaced by each New; the reset and paste handlers swap in a
    ''' new table object.
    ''' </summary>
    Public Shared Categories As ComboTable

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Read after InitializeComponent, so the main form's settings must already be loaded when
        ' this form is created.
        Categories = DraroRiaForm.MainForm.Settings.ComboTable
    End Sub

#End Region

#Region "  Handle and Load Layouts "

    ''' <summary>
    ''' Non-numeric text becomes 0 and numbers are clamped, e.g. "200" becomes 123 and "-5" becomes
    ''' 0. The normalised text is written back, but nothing is redrawn until Show is pressed.
    ''' </summary>
    Private Sub ValidateScreen()
        Dim index As Integer

        If Not Int32.TryParse(txtLayoutIndex.Text, index) Then index = 0
        If index < 0 Then index = 0
        If index > &H7B Then index = &H7B
        txtLayoutIndex.Text = index.ToString
        Me.currentLayoutIndex = index

    End Sub

    ''' <summary>
    ''' Entry point for other forms; it draws the layout and stores the index unclamped, while
    ''' ShowLayout draws layout 0 for an out-of-range value.
    ''' </summary>
    Public Sub LoadLayout(ByVal index As Integer)
        txtLayoutIndex.Text = index.ToString
        ShowLayout(index)
        Me.currentLayoutIndex = index
    End Sub

    Private Sub txtLayout_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLayoutIndex.LostFocus
        ValidateScreen()
    End Sub

    ''' <summary>
    ''' Any index outside 0..&amp;H7B is drawn as layout 0. The whole layout is drawn at scale 16
    ''' and then picLayout is repainted.
    ''' </summary>
    Private Sub ShowLayout(ByVal index As Integer)
        If index < 0 Or index > &H7B Then index = 0

        Drawing.Display(index, 16, TileSourceLarge.Image, gLayout)
        picLayout.Refresh()

    End Sub

    Private Sub frmLayout_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancelling and hiding keeps this instance and its state, so it can be shown again.
        e.Cancel = True
        Hide()
    End Sub

#End Region


#Region "  Form Load and Resizing "

    Private Sub frmLayout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        picCombos.Image = bmpComboSelectorBitmap
        picLayout.Image = bmpLayout
        picSelectedTile.Image = bmpSelection

        SelectedCombo = 0
        ' Starts with combo 0 selected and its preview drawn.
        Drawing.DrawSelection(SelectedCombo, 8, TileSourceSmall.Image, GSelection, 0)
        lblSelection.Text = "00"

        ' Built here rather than in New because it needs the small tile image.
        m_ComboSelector = New ComboForm(TileSourceSmall.Image)
    End Sub

    Private Sub frmLayout_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' Reading AutoScrollPosition gives negative offsets and setting it takes positive ones,
        ' hence the negation. One notch (Delta -120) while scrolled to 100 gives 100 + 42.84,
        ' which rounds to 143.
        pnlCombos.AutoScrollPosition = New Point(pnlCombos.AutoScrollPosition.X, CType(-pnlCombos.AutoScrollPosition.Y - e.Delta * 0.357, Integer))
    End Sub

#End Region

#Region "  Next/Prev/Show Layout "

    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        ShowLayout(currentLayoutIndex)
    End Sub

    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        ' Adding &H7B and taking Mod 124 steps back one with wrap: 5 becomes 4 and 0 becomes 123.
        currentLayoutIndex = (currentLayoutIndex + &H7B) Mod (&H7B + 1)
        txtLayoutIndex.Text = currentLayoutIndex.ToString
        ShowLayout(currentLayoutIndex)
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' Steps forward with wrap, so 123 becomes 0.
        currentLayoutIndex = (currentLayoutIndex + 1) Mod (&H7B + 1)
        txtLayoutIndex.Text = currentLayoutIndex.ToString
        ShowLayout(currentLayoutIndex)
    End Sub

#End Region

#Region "  Combo Selector Interaction "

    Public Sub FillComboSelector()
        Dim g As Graphics
        g = picCombos.CreateGraphics
        g.Dispose()

        ' Redraws the entire palette into its bitmap, and Invalidate then queues the repaint.
        Drawing.DrawCombos(8, TileSourceSmall.Image, _
            GComboSelectorBitmap, 0, 0, 31, 87)

        picCombos.Invalidate()
    End Sub

    Private Sub picCombos_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCombos.MouseDown
        If e.Button = MouseButtons.Left Then
            ' Palette cells are 8 pixels wide and 90 tall, 32 per row: X=20, Y=100 gives slot 2 +
            ' 32 = 34. The selection is the combo stored in that slot, not the slot number.
            SelectedCombo = Categories(e.X \ 8 + (e.Y \ 90) * 32)
            Drawing.DrawSelection(SelectedCombo, 8, TileSourceSmall.Image, GSelection, 0)
            picSelectedTile.Refresh()
            lblSelection.Text = SelectedCombo
        ElseIf e.Button = MouseButtons.Right Then
            ' Shift+right-click stores the current selection in the clicked slot.
            ' Control+right-click opens the selector seeded with the slot's value and stores its
            ' result. A plain right-click opens the palette menu.
            If (Control.ModifierKeys And Keys.Shift) <> 0 Then
                ' use active combo
                Categories(e.X \ 8 + (e.Y \ 90) * 32) = SelectedCombo
                FillComboSelector()
                Combo.CombosSaved = False
            ElseIf (Control.ModifierKeys And Keys.Control) <> 0 Then
                Categories(e.X \ 8 + (e.Y \ 90) * 32) = m_ComboSelector.GetCombo(Categories(e.X \ 8 + (e.Y \ 90) * 32))
                FillComboSelector()
                Combo.CombosSaved = False
            Else
                RightClickedCombo = e.X \ 8 + (e.Y \ 90) * 32
                cmnCombo.Show(picCombos, New Point(e.X, e.Y))
            End If
        End If
    End Sub

    Private Sub picLayout_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLayout.MouseDown
        If e.Button = MouseButtons.Left Then
            ' Forwarding to MouseMove lets a single click paint one strip.
            picLayout_MouseMove(sender, e)
        End If
    End Sub

    Private Sub picLayout_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLayout.MouseMove
        ' Only the horizontal range is checked, because each strip spans the full height.
        If ((e.Button And MouseButtons.Left) = MouseButtons.Left) And e.X >= 0 And e.X < 256 Then
            ' Strip = X\16, so X=37 writes strip 2, and the redraw below starts at 37 - 5 = 32.
            ' Only that strip is repainted, and the main form is not told until MouseUp.
            OverworldData.RomData(e.X \ 16, currentLayoutIndex) = CByte(SelectedCombo)
            Drawing.DrawSelection(SelectedCombo, 16, TileSourceLarge.Image, gLayout, e.X - e.X Mod 16)
            picLayout.Refresh()
        End If
    End Sub

    Private Sub picLayout_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLayout.MouseUp
        If ((e.Button And MouseButtons.Left) = MouseButtons.Left) Then

            Debug.WriteLine("layout: " + currentLayoutIndex.ToString)
            ' Runs once per left-button stroke, after all strips touched while dragging have been
            ' written.
            DraroRiaForm.MainForm.NotifyLayoutChange(currentLayoutIndex)

        ElseIf (e.Button And MouseButtons.Right) = MouseButtons.Right Then

            ' Control shows the strip's combo value, Shift picks it up as the selection, and a
            ' plain right-click opens the landscape menu for that strip.
            If e.X >= 0 And e.X < 256 Then
                If (Keys.Control And Control.ModifierKeys) <> 0 Then
                    ' show cursor pointer location
                    MessageBox.Show("Combo: " & OverworldData.RomData(e.X \ 16, currentLayoutIndex))
                ElseIf (Keys.Shift And Control.ModifierKeys) <> 0 Then
                    ' Set currently selected combo
                    SelectedCombo = OverworldData.RomData(e.X \ 16, currentLayoutIndex)
                    lblSelection.Text = SelectedCombo
                    Drawing.DrawSelection(SelectedCombo, 8, TileSourceSmall.Image, GSelection, 0)
                    picSelectedTile.Refresh()
                Else
                    RightClickedCombo = e.X \ 16
                    If RightClickedCombo < 0 Or RightClickedCombo > 15 Then
                        RightClickedCombo = 0
                    End If
                    cmnLandscape.Show(picLayout, New Point(e.X, e.Y))
                End If
            End If
        End If
    End Sub

    Private Sub picHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHelp.Click
        ' Each "|" becomes a line break, so "||" leaves a blank line between paragraphs.
        QuikHelp.HelpForm.ShowHelp(("Layout Editor||" & _
            "In The Legend of Zelda, each layout is constructed from sixteen vertical strips of graphics called " & _
            "combos. Select combos from the right and draw them into the layout on the left.||" & _
            "From the main window, click the arrow icon on the toolbar (""Send to Layout Editor"") to edit that " & _
            "screen's layout. You can also type in the index of a layout.||" & _
            "To edit the combo palette, right-click it for an editing options menu.").Replace("|", Environment.NewLine))
    End Sub

    ''' <summary>
    ''' Uses the palette slot saved by the right-click that opened this menu.
    ''' </summary>
    Private Sub cmnComboSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnComboSelect.Click
        ' set combo
        SelectedCombo = Categories(RightClickedCombo)
        Drawing.DrawSelection(SelectedCombo, 8, TileSourceSmall.Image, GSelection, 0)
        picSelectedTile.Refresh()
        lblSelection.Text = SelectedCombo
    End Sub

    Private Sub cmnComboModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnComboModify.Click
        ' Does the same as Control+right-click on the palette.
        Categories(RightClickedCombo) = m_ComboSelector.GetCombo(Categories(RightClickedCombo))
        FillComboSelector()
        Combo.CombosSaved = False
    End Sub

    Private Sub cmnComboPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnComboPaste.Click
        ' Copies the current selection into the right-clicked palette slot.
        Categories(RightClickedCombo) = CByte(SelectedCombo)
        FillComboSelector()
        Combo.CombosSaved = False
    End Sub

    Private Sub cmnComboResetDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnComboResetDefault.Click
        ' Button2 (Cancel) is the default, so pressing Enter does not discard the table. The
        ' categorized preset is rebuilt.
        If MessageBox.Show("If you reset the combo table you will permanently lose the current combo table.", "WARNING", _
            MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.OK Then
            Categories = New ComboTable(ComboTable.PredefinedComboSet.Categorized)
            FillComboSelector()
            Combo.CombosSaved = False
        End If
    End Sub

    Private Sub cmnComboResetAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnComboResetAll.Click
        If MessageBox.Show("If you reset the combo table you will permanently lose the current combo table.", "WARNING", _
            MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.OK Then
            ' Rebuilds the table from the linear preset.
            Categories = New ComboTable(ComboTable.PredefinedComboSet.Linear)
            FillComboSelector()
            Combo.CombosSaved = False
        End If
    End Sub

    Private Sub cmnComboClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnComboClear.Click
        If MessageBox.Show("If you reset the combo table you will permanently lose the current combo table.", "WARNING", _
           MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.OK Then
            ' Replaces the table with one built by the parameterless constructor.
            Categories = New ComboTable()
            FillComboSelector()
            Combo.CombosSaved = False
        End If
    End Sub

    Private Sub cmnComboCopytable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnComboCopytable.Click
        ' Puts the table's text form on the clipboard; pasting parses the same text through the
        ' ComboTable(String) constructor.
        Clipboard.SetDataObject(Categories.ToString)
    End Sub

    Private Sub cmnComboPasteTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnComboPasteTable.Click
        Dim CategoryCopy As ComboTable
        Dim clipdata As IDataObject

        clipdata = Clipboard.GetDataObject

        If clipdata IsNot Nothing AndAlso clipdata.GetDataPresent(DataFormats.Text) Then
            Dim data As String = CType(clipdata.GetData(DataFormats.Text), String)

            ' attempt to set the category
            CategoryCopy = Categories

            Try
                ' If parsing or redrawing throws, the catch puts the previous table back and
                ' reports the error, so a bad paste leaves the palette unchanged.
                Categories = New ComboTable(data)
                FillComboSelector()
                Combo.CombosSaved = False
            Catch
                Categories = CategoryCopy
                MessageBox.Show("The combo data on the clipboard was not valid.")
            End Try

        End If
    End Sub

    Private Sub cmnCombo_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnCombo.Popup
        Dim clipdata As IDataObject
        clipdata = Clipboard.GetDataObject

        ' The menu item is enabled for any text on the clipboard. Whether the text is valid is
        ' only checked when pasting. Mono gives Nothing for an empty clipboard.
        If clipdata IsNot Nothing AndAlso clipdata.GetDataPresent(DataFormats.Text) Then
            cmnComboPasteTable.Enabled = True
        Else
            cmnComboPasteTable.Enabled = False
        End If

    End Sub

    Private Sub cmnLandscapeFillthis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnLandscapeFillthis.Click
        Dim i As Integer
        ' RightClickedCombo is a strip index here; that strip's combo is copied into all sixteen
        ' strips of the current layout.
        Dim fillCombo As Integer = OverworldData.RomData(RightClickedCombo, currentLayoutIndex)

        For i = 0 To 15
            OverworldData.RomData(i, currentLayoutIndex) = CByte(fillCombo)
        Next

        ' A full redraw is needed because all 16 strips changed.
        ShowLayout(currentLayoutIndex)
        ' The main form is told because the layout changed without a mouse stroke.
        DraroRiaForm.MainForm.NotifyLayoutChange(currentLayoutIndex)
    End Sub

    Private Sub cmnLandscapeSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnLandscapeSelect.Click
        ' set combo
        SelectedCombo = OverworldData.RomData(RightClickedCombo, currentLayoutIndex)
        lblSelection.Text = SelectedCombo
        Drawing.DrawSelection(SelectedCombo, 8, TileSourceSmall.Image, GSelection, 0)
        picSelectedTile.Refresh()
    End Sub

    Private Sub cmnLandscapeFillActive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnLandscapeFillActive.Click
        Dim i As Integer
        For i = 0 To 15
            ' Sets every strip of the layout to the current selection, then redraws the layout and
            ' notifies the main form.
            OverworldData.RomData(i, currentLayoutIndex) = CByte(SelectedCombo)
        Next

        ShowLayout(currentLayoutIndex)
        DraroRiaForm.MainForm.NotifyLayoutChange(currentLayoutIndex)
    End Sub

#End Region

End Class
