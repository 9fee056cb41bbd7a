Partial Class DraroRiaForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DraroRiaForm))
        Me.mnuMain = New DraroRia.MagicForms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuOpen = New System.Windows.Forms.MenuItem
        Me.mnuSave = New System.Windows.Forms.MenuItem
        Me.mnuFileSep1 = New System.Windows.Forms.MenuItem
        Me.mnuApplyIps = New System.Windows.Forms.MenuItem
        Me.mnuCreateIps = New System.Windows.Forms.MenuItem
        Me.mnuFileSep2 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuTools = New System.Windows.Forms.MenuItem
        Me.mnuLayoutEditor = New System.Windows.Forms.MenuItem
        Me.mnuTextEditor = New System.Windows.Forms.MenuItem
        Me.mnuShopEditor = New System.Windows.Forms.MenuItem
        Me.mnuLevelNumbers = New System.Windows.Forms.MenuItem
        Me.mnuShowMap = New System.Windows.Forms.MenuItem
        Me.mnuUnusedLayouts = New System.Windows.Forms.MenuItem
        Me.mnuOptions = New System.Windows.Forms.MenuItem
        Me.mnuShowEditToolbar = New System.Windows.Forms.MenuItem
        Me.mnuShowInTaskbar = New System.Windows.Forms.MenuItem
        Me.tbEdit = New System.Windows.Forms.ToolBar
        Me.tbbSendToLayout = New System.Windows.Forms.ToolBarButton
        Me.picMap = New System.Windows.Forms.PictureBox
        Me.picEnemies = New System.Windows.Forms.PictureBox
        Me.picScreen = New System.Windows.Forms.PictureBox
        Me.picSheetGrey = New System.Windows.Forms.PictureBox
        Me.picSheetOrange = New System.Windows.Forms.PictureBox
        Me.picSheetGreen = New System.Windows.Forms.PictureBox
        Me.picSheetBrown = New System.Windows.Forms.PictureBox
        Me.picEnemySimple = New System.Windows.Forms.PictureBox
        Me.picEnemyComplex = New System.Windows.Forms.PictureBox
        Me.lblWarning = New System.Windows.Forms.Label
        Me.grpScreen = New System.Windows.Forms.GroupBox
        Me.numLandscape = New System.Windows.Forms.NumericUpDown
        Me.lblLandscape = New System.Windows.Forms.Label
        Me.cboBorderColor = New System.Windows.Forms.ComboBox
        Me.lblBorderColor = New System.Windows.Forms.Label
        Me.cboInsideColor = New System.Windows.Forms.ComboBox
        Me.lblInsideColor = New System.Windows.Forms.Label
        Me.numEnemyType = New System.Windows.Forms.NumericUpDown
        Me.lblEnemyType = New System.Windows.Forms.Label
        Me.numEnemyCount = New System.Windows.Forms.NumericUpDown
        Me.lblEnemyCount = New System.Windows.Forms.Label
        Me.chkUseEnemyList = New System.Windows.Forms.CheckBox
        Me.chkEnemiesFromSides = New System.Windows.Forms.CheckBox
        Me.cboCave = New System.Windows.Forms.ComboBox
        Me.lblCave = New System.Windows.Forms.Label
        Me.numCaveX = New System.Windows.Forms.NumericUpDown
        Me.lblCaveX = New System.Windows.Forms.Label
        Me.numCaveY = New System.Windows.Forms.NumericUpDown
        Me.lblCaveY = New System.Windows.Forms.Label
        Me.numStairLocation = New System.Windows.Forms.NumericUpDown
        Me.lblStairLocation = New System.Windows.Forms.Label
        Me.chkWaveSound = New System.Windows.Forms.CheckBox
        Me.chkZora = New System.Windows.Forms.CheckBox
        Me.chkSecret1 = New System.Windows.Forms.CheckBox
        Me.chkSecret2 = New System.Windows.Forms.CheckBox
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgOpenIps = New System.Windows.Forms.OpenFileDialog
        Me.dlgSaveIps = New System.Windows.Forms.SaveFileDialog
        CType(Me.picMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEnemies, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picScreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSheetGrey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSheetOrange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSheetGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSheetBrown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEnemySimple, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEnemyComplex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numLandscape, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numEnemyType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numEnemyCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCaveX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCaveY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numStairLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpScreen.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuTools, Me.mnuOptions})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOpen, Me.mnuSave, Me.mnuFileSep1, Me.mnuApplyIps, Me.mnuCreateIps, Me.mnuFileSep2, Me.mnuExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuOpen
        '
        Me.mnuOpen.Index = 0
        Me.mnuOpen.Text = "&Open ROM..."
        '
        'mnuSave
        '
        Me.mnuSave.Enabled = False
        Me.mnuSave.Index = 1
        Me.mnuSave.Text = "&Save ROM"
        '
        'mnuFileSep1
        '
        Me.mnuFileSep1.Index = 2
        Me.mnuFileSep1.Text = "-"
        '
        'mnuApplyIps
        '
        Me.mnuApplyIps.Enabled = False
        Me.mnuApplyIps.Index = 3
        Me.mnuApplyIps.Text = "&Apply IPS Patch..."
        '
        'mnuCreateIps
        '
        Me.mnuCreateIps.Enabled = False
        Me.mnuCreateIps.Index = 4
        Me.mnuCreateIps.Text = "&Create IPS Patch..."
        '
        'mnuFileSep2
        '
        Me.mnuFileSep2.Index = 5
        Me.mnuFileSep2.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 6
        Me.mnuExit.Text = "E&xit"
        '
        'mnuTools
        '
        Me.mnuTools.Index = 1
        Me.mnuTools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuLayoutEditor, Me.mnuTextEditor, Me.mnuShopEditor, Me.mnuLevelNumbers, Me.mnuShowMap, Me.mnuUnusedLayouts})
        Me.mnuTools.Text = "&Tools"
        '
        'mnuLayoutEditor
        '
        Me.mnuLayoutEditor.Index = 0
        Me.mnuLayoutEditor.Text = "&Layout Editor"
        '
        'mnuTextEditor
        '
        Me.mnuTextEditor.Index = 1
        Me.mnuTextEditor.Text = "&Text Editor"
        '
        'mnuShopEditor
        '
        Me.mnuShopEditor.Index = 2
        Me.mnuShopEditor.Text = "&Shop Editor"
        '
        'mnuLevelNumbers
        '
        Me.mnuLevelNumbers.Index = 3
        Me.mnuLevelNumbers.Text = "Le&vel Numbers"
        '
        'mnuShowMap
        '
        Me.mnuShowMap.Index = 4
        Me.mnuShowMap.Text = "Overworld &Map"
        '
        'mnuUnusedLayouts
        '
        Me.mnuUnusedLayouts.Index = 5
        Me.mnuUnusedLayouts.Text = "&Unused Layouts"
        '
        'mnuOptions
        '
        Me.mnuOptions.Index = 2
        Me.mnuOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuShowEditToolbar, Me.mnuShowInTaskbar})
        Me.mnuOptions.Text = "&Options"
        '
        'mnuShowEditToolbar
        '
        Me.mnuShowEditToolbar.Index = 0
        Me.mnuShowEditToolbar.Text = "Show Edit &Toolbar"
        '
        'mnuShowInTaskbar
        '
        Me.mnuShowInTaskbar.Index = 1
        Me.mnuShowInTaskbar.Text = "Show All &Windows in Taskbar"
        '
        'tbEdit
        '
        Me.tbEdit.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbEdit.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbSendToLayout})
        Me.tbEdit.ButtonSize = New System.Drawing.Size(23, 22)
        Me.tbEdit.Name = "tbEdit"
        Me.tbEdit.ShowToolTips = True
        Me.tbEdit.TabIndex = 0
        Me.tbEdit.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        Me.tbEdit.Visible = False
        '
        'tbbSendToLayout
        '
        Me.tbbSendToLayout.Text = "-> Send to Layout Editor"
        Me.tbbSendToLayout.ToolTipText = "Send to Layout Editor"
        '
        'picMap
        '
        Me.picMap.BackColor = System.Drawing.Color.Black
        Me.picMap.Location = New System.Drawing.Point(8, 36)
        Me.picMap.Name = "picMap"
        Me.picMap.Size = New System.Drawing.Size(129, 65)
        Me.picMap.TabStop = False
        Me.picMap.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'picEnemies
        '
        Me.picEnemies.BackColor = System.Drawing.Color.Black
        Me.picEnemies.Location = New System.Drawing.Point(8, 108)
        Me.picEnemies.Name = "picEnemies"
        Me.picEnemies.Size = New System.Drawing.Size(48, 32)
        Me.picEnemies.TabStop = False
        '
        'picScreen
        '
        Me.picScreen.BackColor = System.Drawing.Color.Black
        Me.picScreen.Location = New System.Drawing.Point(144, 36)
        Me.picScreen.Name = "picScreen"
        Me.picScreen.Size = New System.Drawing.Size(256, 176)
        Me.picScreen.TabStop = False
        '
        'picSheetGrey
        '
        Me.picSheetGrey.Image = CType(resources.GetObject("picSheetGrey.Image"), System.Drawing.Image)
        Me.picSheetGrey.Location = New System.Drawing.Point(0, 0)
        Me.picSheetGrey.Name = "picSheetGrey"
        Me.picSheetGrey.Size = New System.Drawing.Size(128, 128)
        Me.picSheetGrey.TabStop = False
        Me.picSheetGrey.Visible = False
        '
        'picSheetOrange
        '
        Me.picSheetOrange.Image = CType(resources.GetObject("picSheetOrange.Image"), System.Drawing.Image)
        Me.picSheetOrange.Location = New System.Drawing.Point(0, 0)
        Me.picSheetOrange.Name = "picSheetOrange"
        Me.picSheetOrange.Size = New System.Drawing.Size(128, 128)
        Me.picSheetOrange.TabStop = False
        Me.picSheetOrange.Visible = False
        '
        'picSheetGreen
        '
        Me.picSheetGreen.Image = CType(resources.GetObject("picSheetGreen.Image"), System.Drawing.Image)
        Me.picSheetGreen.Location = New System.Drawing.Point(0, 0)
        Me.picSheetGreen.Name = "picSheetGreen"
        Me.picSheetGreen.Size = New System.Drawing.Size(128, 128)
        Me.picSheetGreen.TabStop = False
        Me.picSheetGreen.Visible = False
        '
        'picSheetBrown
        '
        Me.picSheetBrown.Image = CType(resources.GetObject("picSheetBrown.Image"), System.Drawing.Image)
        Me.picSheetBrown.Location = New System.Drawing.Point(0, 0)
        Me.picSheetBrown.Name = "picSheetBrown"
        Me.picSheetBrown.Size = New System.Drawing.Size(128, 128)
        Me.picSheetBrown.TabStop = False
        Me.picSheetBrown.Visible = False
        '
        'picEnemySimple
        '
        Me.picEnemySimple.Image = CType(resources.GetObject("picEnemySimple.Image"), System.Drawing.Image)
        Me.picEnemySimple.Location = New System.Drawing.Point(0, 0)
        Me.picEnemySimple.Name = "picEnemySimple"
        Me.picEnemySimple.Size = New System.Drawing.Size(128, 128)
        Me.picEnemySimple.TabStop = False
        Me.picEnemySimple.Visible = False
        '
        'picEnemyComplex
        '
        Me.picEnemyComplex.Image = CType(resources.GetObject("picEnemyComplex.Image"), System.Drawing.Image)
        Me.picEnemyComplex.Location = New System.Drawing.Point(0, 0)
        Me.picEnemyComplex.Name = "picEnemyComplex"
        Me.picEnemyComplex.Size = New System.Drawing.Size(96, 1024)
        Me.picEnemyComplex.TabStop = False
        Me.picEnemyComplex.Visible = False
        '
        'lblWarning
        '
        Me.lblWarning.ForeColor = System.Drawing.Color.DarkRed
        Me.lblWarning.Location = New System.Drawing.Point(144, 220)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(256, 64)
        '
        'grpScreen
        '
        Me.grpScreen.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblLandscape, Me.numLandscape, Me.lblBorderColor, Me.cboBorderColor, Me.lblInsideColor, Me.cboInsideColor, Me.lblEnemyType, Me.numEnemyType, Me.lblEnemyCount, Me.numEnemyCount, Me.chkUseEnemyList, Me.chkEnemiesFromSides, Me.lblCave, Me.cboCave, Me.lblCaveX, Me.numCaveX, Me.lblCaveY, Me.numCaveY, Me.lblStairLocation, Me.numStairLocation, Me.chkWaveSound, Me.chkZora, Me.chkSecret1, Me.chkSecret2})
        Me.grpScreen.Enabled = False
        Me.grpScreen.Location = New System.Drawing.Point(408, 30)
        Me.grpScreen.Name = "grpScreen"
        Me.grpScreen.Size = New System.Drawing.Size(232, 388)
        Me.grpScreen.TabIndex = 1
        Me.grpScreen.Text = "Screen"
        '
        'lblLandscape
        '
        Me.lblLandscape.Location = New System.Drawing.Point(8, 22)
        Me.lblLandscape.Name = "lblLandscape"
        Me.lblLandscape.Size = New System.Drawing.Size(80, 16)
        Me.lblLandscape.Text = "Layout"
        '
        'numLandscape
        '
        Me.numLandscape.Maximum = New Decimal(New Integer() {123, 0, 0, 0})
        Me.numLandscape.Location = New System.Drawing.Point(88, 20)
        Me.numLandscape.Size = New System.Drawing.Size(64, 20)
        Me.numLandscape.Name = "numLandscape"
        Me.numLandscape.TabIndex = 0
        '
        'lblBorderColor
        '
        Me.lblBorderColor.Location = New System.Drawing.Point(8, 46)
        Me.lblBorderColor.Name = "lblBorderColor"
        Me.lblBorderColor.Size = New System.Drawing.Size(80, 16)
        Me.lblBorderColor.Text = "Border color"
        '
        'cboBorderColor
        '
        Me.cboBorderColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBorderColor.Items.AddRange(New Object() {"Grey", "Orange", "Green", "Brown"})
        Me.cboBorderColor.Location = New System.Drawing.Point(88, 44)
        Me.cboBorderColor.Size = New System.Drawing.Size(136, 21)
        Me.cboBorderColor.Name = "cboBorderColor"
        Me.cboBorderColor.TabIndex = 1
        '
        'lblInsideColor
        '
        Me.lblInsideColor.Location = New System.Drawing.Point(8, 70)
        Me.lblInsideColor.Name = "lblInsideColor"
        Me.lblInsideColor.Size = New System.Drawing.Size(80, 16)
        Me.lblInsideColor.Text = "Inside color"
        '
        'cboInsideColor
        '
        Me.cboInsideColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInsideColor.Items.AddRange(New Object() {"Grey", "Orange", "Green", "Brown"})
        Me.cboInsideColor.Location = New System.Drawing.Point(88, 68)
        Me.cboInsideColor.Size = New System.Drawing.Size(136, 21)
        Me.cboInsideColor.Name = "cboInsideColor"
        Me.cboInsideColor.TabIndex = 2
        '
        'lblEnemyType
        '
        Me.lblEnemyType.Location = New System.Drawing.Point(8, 94)
        Me.lblEnemyType.Name = "lblEnemyType"
        Me.lblEnemyType.Size = New System.Drawing.Size(80, 16)
        Me.lblEnemyType.Text = "Enemy type"
        '
        'numEnemyType
        '
        Me.numEnemyType.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.numEnemyType.Location = New System.Drawing.Point(88, 92)
        Me.numEnemyType.Size = New System.Drawing.Size(64, 20)
        Me.numEnemyType.Name = "numEnemyType"
        Me.numEnemyType.TabIndex = 3
        '
        'lblEnemyCount
        '
        Me.lblEnemyCount.Location = New System.Drawing.Point(8, 118)
        Me.lblEnemyCount.Name = "lblEnemyCount"
        Me.lblEnemyCount.Size = New System.Drawing.Size(80, 16)
        Me.lblEnemyCount.Text = "Enemy count"
        '
        'numEnemyCount
        '
        Me.numEnemyCount.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numEnemyCount.Location = New System.Drawing.Point(88, 116)
        Me.numEnemyCount.Size = New System.Drawing.Size(64, 20)
        Me.numEnemyCount.Name = "numEnemyCount"
        Me.numEnemyCount.TabIndex = 4
        '
        'chkUseEnemyList
        '
        Me.chkUseEnemyList.Location = New System.Drawing.Point(8, 140)
        Me.chkUseEnemyList.Size = New System.Drawing.Size(216, 20)
        Me.chkUseEnemyList.Text = "Use enemy list"
        Me.chkUseEnemyList.Name = "chkUseEnemyList"
        Me.chkUseEnemyList.TabIndex = 5
        '
        'chkEnemiesFromSides
        '
        Me.chkEnemiesFromSides.Location = New System.Drawing.Point(8, 164)
        Me.chkEnemiesFromSides.Size = New System.Drawing.Size(216, 20)
        Me.chkEnemiesFromSides.Text = "Enemies from sides"
        Me.chkEnemiesFromSides.Name = "chkEnemiesFromSides"
        Me.chkEnemiesFromSides.TabIndex = 6
        '
        'lblCave
        '
        Me.lblCave.Location = New System.Drawing.Point(8, 190)
        Me.lblCave.Name = "lblCave"
        Me.lblCave.Size = New System.Drawing.Size(80, 16)
        Me.lblCave.Text = "Cave"
        '
        'cboCave
        '
        Me.cboCave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCave.Location = New System.Drawing.Point(88, 188)
        Me.cboCave.Size = New System.Drawing.Size(136, 21)
        Me.cboCave.Name = "cboCave"
        Me.cboCave.TabIndex = 7
        '
        'lblCaveX
        '
        Me.lblCaveX.Location = New System.Drawing.Point(8, 214)
        Me.lblCaveX.Name = "lblCaveX"
        Me.lblCaveX.Size = New System.Drawing.Size(80, 16)
        Me.lblCaveX.Text = "Cave X"
        '
        'numCaveX
        '
        Me.numCaveX.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.numCaveX.Location = New System.Drawing.Point(88, 212)
        Me.numCaveX.Size = New System.Drawing.Size(64, 20)
        Me.numCaveX.Name = "numCaveX"
        Me.numCaveX.TabIndex = 8
        '
        'lblCaveY
        '
        Me.lblCaveY.Location = New System.Drawing.Point(8, 238)
        Me.lblCaveY.Name = "lblCaveY"
        Me.lblCaveY.Size = New System.Drawing.Size(80, 16)
        Me.lblCaveY.Text = "Cave Y"
        '
        'numCaveY
        '
        Me.numCaveY.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.numCaveY.Location = New System.Drawing.Point(88, 236)
        Me.numCaveY.Size = New System.Drawing.Size(64, 20)
        Me.numCaveY.Name = "numCaveY"
        Me.numCaveY.TabIndex = 9
        '
        'lblStairLocation
        '
        Me.lblStairLocation.Location = New System.Drawing.Point(8, 262)
        Me.lblStairLocation.Name = "lblStairLocation"
        Me.lblStairLocation.Size = New System.Drawing.Size(80, 16)
        Me.lblStairLocation.Text = "Stairs"
        '
        'numStairLocation
        '
        Me.numStairLocation.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numStairLocation.Location = New System.Drawing.Point(88, 260)
        Me.numStairLocation.Size = New System.Drawing.Size(64, 20)
        Me.numStairLocation.Name = "numStairLocation"
        Me.numStairLocation.TabIndex = 10
        '
        'chkWaveSound
        '
        Me.chkWaveSound.Location = New System.Drawing.Point(8, 284)
        Me.chkWaveSound.Size = New System.Drawing.Size(216, 20)
        Me.chkWaveSound.Text = "Wave sound"
        Me.chkWaveSound.Name = "chkWaveSound"
        Me.chkWaveSound.TabIndex = 11
        '
        'chkZora
        '
        Me.chkZora.Location = New System.Drawing.Point(8, 308)
        Me.chkZora.Size = New System.Drawing.Size(216, 20)
        Me.chkZora.Text = "Zora"
        Me.chkZora.Name = "chkZora"
        Me.chkZora.TabIndex = 12
        '
        'chkSecret1
        '
        Me.chkSecret1.Location = New System.Drawing.Point(8, 332)
        Me.chkSecret1.Size = New System.Drawing.Size(216, 20)
        Me.chkSecret1.Text = "Secret enabled (quest 1)"
        Me.chkSecret1.Name = "chkSecret1"
        Me.chkSecret1.TabIndex = 13
        '
        'chkSecret2
        '
        Me.chkSecret2.Location = New System.Drawing.Point(8, 356)
        Me.chkSecret2.Size = New System.Drawing.Size(216, 20)
        Me.chkSecret2.Text = "Secret enabled (quest 2)"
        Me.chkSecret2.Name = "chkSecret2"
        Me.chkSecret2.TabIndex = 14
        '
        'dlgOpen
        '
        Me.dlgOpen.Filter = "NES ROM (*.nes)|*.nes|All files (*.*)|*.*"
        '
        'dlgOpenIps
        '
        Me.dlgOpenIps.Filter = "IPS patch (*.ips)|*.ips|All files (*.*)|*.*"
        Me.dlgOpenIps.Title = "Apply IPS Patch"
        '
        'dlgSaveIps
        '
        Me.dlgSaveIps.Filter = "IPS patch (*.ips)|*.ips"
        Me.dlgSaveIps.Title = "Save IPS Patch"
        '
        'DraroRiaForm
        '
        Me.ClientSize = New System.Drawing.Size(648, 426)
        Me.Controls.Add(Me.grpScreen)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.picMap)
        Me.Controls.Add(Me.picEnemies)
        Me.Controls.Add(Me.picScreen)
        Me.Controls.Add(Me.picSheetGrey)
        Me.Controls.Add(Me.picSheetOrange)
        Me.Controls.Add(Me.picSheetGreen)
        Me.Controls.Add(Me.picSheetBrown)
        Me.Controls.Add(Me.picEnemySimple)
        Me.Controls.Add(Me.picEnemyComplex)
        Me.Controls.Add(Me.tbEdit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Menu = Me.mnuMain
        Me.Name = "DraroRiaForm"
        Me.Text = "DraroRia"
        CType(Me.picMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEnemies, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picScreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSheetGrey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSheetOrange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSheetGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSheetBrown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEnemySimple, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEnemyComplex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numLandscape, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numEnemyType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numEnemyCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCaveX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCaveY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numStairLocation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpScreen.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents mnuMain As DraroRia.MagicForms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuApplyIps As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCreateIps As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSep2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLayoutEditor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTextEditor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShopEditor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLevelNumbers As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowMap As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnusedLayouts As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowEditToolbar As System.Windows.Forms.MenuItem
    Friend WithEvents mnuShowInTaskbar As System.Windows.Forms.MenuItem
    Friend WithEvents tbEdit As System.Windows.Forms.ToolBar
    Friend WithEvents tbbSendToLayout As System.Windows.Forms.ToolBarButton
    Friend WithEvents picMap As System.Windows.Forms.PictureBox
    Friend WithEvents picEnemies As System.Windows.Forms.PictureBox
    Friend WithEvents picScreen As System.Windows.Forms.PictureBox
    Friend WithEvents picSheetGrey As System.Windows.Forms.PictureBox
    Friend WithEvents picSheetOrange As System.Windows.Forms.PictureBox
    Friend WithEvents picSheetGreen As System.Windows.Forms.PictureBox
    Friend WithEvents picSheetBrown As System.Windows.Forms.PictureBox
    Friend WithEvents picEnemySimple As System.Windows.Forms.PictureBox
    Friend WithEvents picEnemyComplex As System.Windows.Forms.PictureBox
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents grpScreen As System.Windows.Forms.GroupBox
    Friend WithEvents numLandscape As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLandscape As System.Windows.Forms.Label
    Friend WithEvents cboBorderColor As System.Windows.Forms.ComboBox
    Friend WithEvents lblBorderColor As System.Windows.Forms.Label
    Friend WithEvents cboInsideColor As System.Windows.Forms.ComboBox
    Friend WithEvents lblInsideColor As System.Windows.Forms.Label
    Friend WithEvents numEnemyType As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblEnemyType As System.Windows.Forms.Label
    Friend WithEvents numEnemyCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblEnemyCount As System.Windows.Forms.Label
    Friend WithEvents chkUseEnemyList As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnemiesFromSides As System.Windows.Forms.CheckBox
    Friend WithEvents cboCave As System.Windows.Forms.ComboBox
    Friend WithEvents lblCave As System.Windows.Forms.Label
    Friend WithEvents numCaveX As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCaveX As System.Windows.Forms.Label
    Friend WithEvents numCaveY As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCaveY As System.Windows.Forms.Label
    Friend WithEvents numStairLocation As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblStairLocation As System.Windows.Forms.Label
    Friend WithEvents chkWaveSound As System.Windows.Forms.CheckBox
    Friend WithEvents chkZora As System.Windows.Forms.CheckBox
    Friend WithEvents chkSecret1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSecret2 As System.Windows.Forms.CheckBox
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgOpenIps As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgSaveIps As System.Windows.Forms.SaveFileDialog
End Class
