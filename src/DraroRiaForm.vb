''' <summary>
''' The main window: opens and saves the ROM, shows the overworld's screens, edits the selected
''' screen and opens the editors.
''' </summary>
Public Class DraroRiaForm

    Public Shared MainForm As DraroRiaForm
    Public Settings As Settings

    ''' <summary>
    ''' Nothing while no ROM is loaded.
    ''' </summary>
    Private RomFileName As String
    ''' <summary>
    ''' The data hashes taken when the ROM was last opened or saved.
    ''' </summary>
    Private SavedHash As String
    Private CurrentScreen As Screen
    ''' <summary>
    ''' Set while the controls are filled from a screen, so that filling them writes nothing back.
    ''' </summary>
    Private ShowingScreen As Boolean

    Private bmpMap As New Bitmap(129, 65)
    Private GMap As Graphics = Graphics.FromImage(bmpMap)
    Private bmpScreen As New Bitmap(256, 176)
    Private GScreen As Graphics = Graphics.FromImage(bmpScreen)
    ''' <summary>
    ''' The tile sheets of the four ScreenColor values, in their order.
    ''' </summary>
    Private Sheets() As Image

    Friend LayoutEditor As frmLayout
    Friend TextEditor As GameText
    Friend ShopEditor As Shops
    Friend WithEvents LevelEditor As LevelNumber
    Friend WithEvents MapWindow As frmShowMap

    <STAThread()> Public Shared Sub Main()
        MainForm = New DraroRiaForm
        MainForm.Settings = Settings.Deserialize()
        Application.Run(MainForm)
    End Sub

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Sheets = New Image() {picSheetGrey.Image, picSheetOrange.Image, picSheetGreen.Image, picSheetBrown.Image}
        ' Items 1 to 9 are the levels, which LevelNumber.SetCaveLabels names.
        For n As Integer = 0 To 63
            cboCave.Items.Add(n.ToString)
        Next
        picMap.Image = bmpMap
        picScreen.Image = bmpScreen
        picEnemies.Image = Enemies.EnemyBitmap
    End Sub

    Private Sub DraroRiaForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The editors read MainForm and its Settings, which are set by now.
        LayoutEditor = New frmLayout
        TextEditor = New GameText
        ShopEditor = New Shops
        LevelEditor = New LevelNumber
        MapWindow = New frmShowMap
        mnuShowEditToolbar.Checked = Settings.ShowEditToolbar
        tbEdit.Visible = Settings.ShowEditToolbar
        mnuShowInTaskbar.Checked = Settings.ShowAllWindowsInTaskbar
        SetShowInTaskbar()
    End Sub

    Private Sub DraroRiaForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If ConfirmDiscard() Then
            Settings.Serialize()
        Else
            e.Cancel = True
        End If
    End Sub

#Region "  Open and Save "

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        dlgOpen.Title = "Open ROM"
        If ConfirmDiscard() AndAlso dlgOpen.ShowDialog() = DialogResult.OK Then OpenRom(dlgOpen.FileName)
    End Sub

    ''' <summary>
    ''' Reads the ROM's data and shows it; a file that cannot be read leaves no ROM loaded.
    ''' </summary>
    Public Sub OpenRom(ByVal FileName As String)
        SetRomFile(Nothing)
        Try
            Using Stream As New IO.FileStream(FileName, IO.FileMode.Open, IO.FileAccess.Read)
                ' ReadQuestData builds its combo flags from Combo's table, so that is read first.
                Combo.ReadData(Stream)
                OverworldData.ReadQuestData(Stream)
                Screen.LoadFileData(Stream)
                DungeonData.ReadData(Stream)
            End Using
        Catch ex As Exception
            MessageBox.Show("The ROM could not be read. " & ex.Message, "Open ROM", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Drawing.DrawMap(GMap, picMap)
        SelectScreen(0)
        LayoutEditor.FillComboSelector()
        If LayoutEditor.Visible Then LayoutEditor.cmdShow.PerformClick()
        ShopEditor.RefreshData()
        LevelEditor.SetNumbers(DungeonData.LevelNumbers)
        LevelEditor.SetCaveLabels()
        SetRomFile(FileName)
        SavedHash = DataHash()
    End Sub

    ''' <summary>
    ''' Nothing marks that no ROM is loaded, which turns off saving, patching and screen editing.
    ''' </summary>
    Private Sub SetRomFile(ByVal FileName As String)
        RomFileName = FileName
        mnuSave.Enabled = FileName IsNot Nothing
        mnuApplyIps.Enabled = mnuSave.Enabled
        mnuCreateIps.Enabled = mnuSave.Enabled
        grpScreen.Enabled = mnuSave.Enabled
        Text = "DraroRia" & If(FileName Is Nothing, "", " - " & IO.Path.GetFileName(FileName))
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        SaveRom()
    End Sub

    ''' <summary>
    ''' Writes the data back to the offsets they were read from; every other byte stays.
    ''' </summary>
    Public Sub SaveRom()
        Using Stream As New IO.FileStream(RomFileName, IO.FileMode.Open, IO.FileAccess.ReadWrite)
            OverworldData.SaveQuestData(Stream)
            Screen.SaveFileData(Stream)
            DungeonData.SaveData(Stream)
        End Using
        SavedHash = DataHash()
    End Sub

    Private Function DataHash() As String
        Return OverworldData.CreateDataHash() & " " & Screen.CreateDataHash() & " " & DungeonData.CreateDataHash()
    End Function

    ''' <summary>
    ''' Asks to save when the data differ from those at the last open or save: Yes saves, No goes
    ''' on, and Cancel returns False to stay.
    ''' </summary>
    Friend Function ConfirmDiscard() As Boolean
        If RomFileName Is Nothing OrElse DataHash() = SavedHash Then Return True
        Select Case MessageBox.Show("Save the changes to " & RomFileName & "?", "DraroRia", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Case DialogResult.Yes
                SaveRom()
            Case DialogResult.Cancel
                Return False
        End Select
        Return True
    End Function

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Close()
    End Sub

#End Region

#Region "  IPS Patches "

    Private Sub mnuApplyIps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApplyIps.Click
        If ConfirmDiscard() AndAlso dlgOpenIps.ShowDialog() = DialogResult.OK Then ApplyPatch(dlgOpenIps.FileName)
    End Sub

    ''' <summary>
    ''' Patches the open ROM's file and reads it again; a bad patch shows the exception's message.
    ''' </summary>
    Public Sub ApplyPatch(ByVal PatchFile As String)
        Try
            Using Patch As New IO.FileStream(PatchFile, IO.FileMode.Open, IO.FileAccess.Read), Rom As New IO.FileStream(RomFileName, IO.FileMode.Open, IO.FileAccess.ReadWrite)
                Ips.ApplyIps(Patch, Rom)
            End Using
            OpenRom(RomFileName)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Apply IPS Patch", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub mnuCreateIps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCreateIps.Click
        dlgOpen.Title = "Open the Unmodified Original ROM"
        If dlgOpen.ShowDialog() = DialogResult.OK AndAlso dlgSaveIps.ShowDialog() = DialogResult.OK Then CreatePatch(dlgOpen.FileName, dlgSaveIps.FileName)
    End Sub

    ''' <summary>
    ''' Writes the differences of the open ROM's file from the original as a patch.
    ''' </summary>
    Public Sub CreatePatch(ByVal OriginalFile As String, ByVal PatchFile As String)
        Using Rom As New IO.FileStream(RomFileName, IO.FileMode.Open, IO.FileAccess.Read), Original As New IO.FileStream(OriginalFile, IO.FileMode.Open, IO.FileAccess.Read), Patch As New IO.FileStream(PatchFile, IO.FileMode.Create)
            Ips.CreateIps(Rom, Original, Patch)
        End Using
    End Sub

#End Region

#Region "  Screens "

    Private Sub picMap_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMap.MouseDown
        ' 16 cells across and 8 down, 8 pixels each after a 1-pixel margin.
        If RomFileName IsNot Nothing Then SelectScreen(((e.Y - 1) \ 8) * 16 + (e.X - 1) \ 8)
    End Sub

    Public Sub SelectScreen(ByVal Index As Integer)
        CurrentScreen = New Screen(Index)
        ShowingScreen = True
        With CurrentScreen
            numLandscape.Value = .Landscape
            cboBorderColor.SelectedIndex = .BorderColor
            cboInsideColor.SelectedIndex = .InsideColor
            numEnemyType.Value = .EnemyType
            numEnemyCount.Value = .EnemyCount
            chkUseEnemyList.Checked = .UseEnemyList
            chkEnemiesFromSides.Checked = .EnemiesFromSides
            cboCave.SelectedIndex = .CaveContents
            numCaveX.Value = .CaveX
            numCaveY.Value = .CaveY
            numStairLocation.Value = .StairLocation
            chkWaveSound.Checked = .WaveSound
            chkZora.Checked = .Zora
            chkSecret1.Checked = .SecretEnabled(1)
            chkSecret2.Checked = .SecretEnabled(2)
        End With
        ShowingScreen = False
        grpScreen.Text = "Screen " & Hex(CurrentScreen.ScreenIndex)
        Dim Warning As ScreenWarning = ScreenWarning.GetWarningForScreen(CurrentScreen.ScreenIndex)
        lblWarning.Text = If(Warning Is Nothing, "", Warning.GetWarningText())
        DrawScreen()
        DrawEnemies()
    End Sub

    ''' <summary>
    ''' Writes every control back to the selected screen; the setters leave unchanged values as
    ''' they were.
    ''' </summary>
    Private Sub ScreenProperty_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numLandscape.ValueChanged, cboBorderColor.SelectedIndexChanged, cboInsideColor.SelectedIndexChanged, numEnemyType.ValueChanged, numEnemyCount.ValueChanged, chkUseEnemyList.CheckedChanged, chkEnemiesFromSides.CheckedChanged, cboCave.SelectedIndexChanged, numCaveX.ValueChanged, numCaveY.ValueChanged, numStairLocation.ValueChanged, chkWaveSound.CheckedChanged, chkZora.CheckedChanged, chkSecret1.CheckedChanged, chkSecret2.CheckedChanged
        If ShowingScreen OrElse RomFileName Is Nothing Then Exit Sub
        With CurrentScreen
            .Landscape = numLandscape.Value
            .BorderColor = cboBorderColor.SelectedIndex
            .InsideColor = cboInsideColor.SelectedIndex
            .EnemyType = numEnemyType.Value
            .EnemyCount = numEnemyCount.Value
            .UseEnemyList = chkUseEnemyList.Checked
            .EnemiesFromSides = chkEnemiesFromSides.Checked
            .CaveContents = cboCave.SelectedIndex
            .CaveX = numCaveX.Value
            .CaveY = numCaveY.Value
            .StairLocation = numStairLocation.Value
            .WaveSound = chkWaveSound.Checked
            .Zora = chkZora.Checked
            .SecretEnabled(1) = chkSecret1.Checked
            .SecretEnabled(2) = chkSecret2.Checked
        End With
        Drawing.DrawMapScreen(CurrentScreen, GMap, picMap)
        DrawScreen()
        DrawEnemies()
    End Sub

    Private Sub DrawScreen()
        Drawing.DisplayPaletted(CurrentScreen.Landscape, 16, Sheets(CurrentScreen.InsideColor), Sheets(CurrentScreen.BorderColor), GScreen)
        picScreen.Refresh()
    End Sub

    Private Sub DrawEnemies()
        CurrentScreen.DrawEnemies(picEnemySimple.Image, picEnemyComplex.Image)
        picEnemies.Refresh()
    End Sub

    ''' <summary>
    ''' Called by the layout editor when a layout is painted.
    ''' </summary>
    Public Sub NotifyLayoutChange(ByVal Layout As Integer)
        If RomFileName IsNot Nothing AndAlso CurrentScreen.Landscape = Layout Then DrawScreen()
    End Sub

    Private Sub mnuUnusedLayouts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnusedLayouts.Click
        MessageBox.Show(Screen.UnusedLayouts(), "Unused Layouts")
    End Sub

    Private Sub mnuShowMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowMap.Click
        Dim Map As New Bitmap(16 * 256, 8 * 176)
        Dim G As Graphics = Graphics.FromImage(Map)
        For n As Integer = 0 To 127
            Dim s As New Screen(n)
            Drawing.DisplayPalettedAt(s.Landscape, 16, Sheets(s.InsideColor), Sheets(s.BorderColor), G, New Point((n Mod 16) * 256, (n \ 16) * 176))
        Next
        G.Dispose()
        MapWindow.picMap.Image = Map
        MapWindow.Show()
    End Sub

#End Region

#Region "  Editors and Options "

    Private Sub mnuLayoutEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLayoutEditor.Click, tbEdit.ButtonClick
        LayoutEditor.LoadLayout(CurrentScreen.Landscape)
        LayoutEditor.Show()
    End Sub

    Private Sub mnuTextEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTextEditor.Click
        TextEditor.Show()
    End Sub

    Private Sub mnuShopEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShopEditor.Click
        ShopEditor.RefreshData()
        ShopEditor.Show()
    End Sub

    Private Sub mnuLevelNumbers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLevelNumbers.Click
        LevelEditor.SetNumbers(DungeonData.LevelNumbers)
        LevelEditor.Show()
    End Sub

    ''' <summary>
    ''' These two editors have no Closing handler of their own; like the others they are hidden, so
    ''' the one instance is kept.
    ''' </summary>
    Private Sub Editor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles LevelEditor.Closing, MapWindow.Closing
        e.Cancel = True
        CType(sender, Form).Hide()
    End Sub

    Private Sub mnuShowEditToolbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowEditToolbar.Click
        mnuShowEditToolbar.Checked = Not mnuShowEditToolbar.Checked
        Settings.ShowEditToolbar = mnuShowEditToolbar.Checked
        tbEdit.Visible = Settings.ShowEditToolbar
    End Sub

    Private Sub mnuShowInTaskbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShowInTaskbar.Click
        mnuShowInTaskbar.Checked = Not mnuShowInTaskbar.Checked
        Settings.ShowAllWindowsInTaskbar = mnuShowInTaskbar.Checked
        SetShowInTaskbar()
    End Sub

    Private Sub SetShowInTaskbar()
        For Each Editor As Form In New Form() {LayoutEditor, TextEditor, ShopEditor, LevelEditor, MapWindow}
            Editor.ShowInTaskbar = Settings.ShowAllWindowsInTaskbar
        Next
    End Sub

#End Region

End Class
