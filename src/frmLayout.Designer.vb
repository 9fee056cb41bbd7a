Partial Class frmLayout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLayout))
        Me.TileSourceLarge = New System.Windows.Forms.PictureBox
        Me.TileSourceSmall = New System.Windows.Forms.PictureBox
        Me.txtLayoutIndex = New System.Windows.Forms.TextBox
        Me.cmdShow = New System.Windows.Forms.Button
        Me.cmdPrev = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.pnlCombos = New System.Windows.Forms.Panel
        Me.picCombos = New System.Windows.Forms.PictureBox
        Me.picLayout = New System.Windows.Forms.PictureBox
        Me.picSelectedTile = New System.Windows.Forms.PictureBox
        Me.lblSelection = New System.Windows.Forms.Label
        Me.picHelp = New System.Windows.Forms.PictureBox
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmnCombo = New System.Windows.Forms.ContextMenu
        Me.cmnComboSelect = New System.Windows.Forms.MenuItem
        Me.cmnComboModify = New System.Windows.Forms.MenuItem
        Me.cmnComboPaste = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.cmnComboResetDefault = New System.Windows.Forms.MenuItem
        Me.cmnComboResetAll = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.cmnComboClear = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.cmnComboCopytable = New System.Windows.Forms.MenuItem
        Me.cmnComboPasteTable = New System.Windows.Forms.MenuItem
        Me.cmnLandscape = New System.Windows.Forms.ContextMenu
        Me.cmnLandscapeFillthis = New System.Windows.Forms.MenuItem
        Me.cmnLandscapeFillActive = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.cmnLandscapeSelect = New System.Windows.Forms.MenuItem
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Splitter2 = New System.Windows.Forms.Splitter
        CType(Me.TileSourceLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TileSourceSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCombos.SuspendLayout()
        CType(Me.picCombos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSelectedTile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TileSourceLarge
        '
        Me.TileSourceLarge.Image = CType(resources.GetObject("TileSourceLarge.Image"), System.Drawing.Image)
        Me.TileSourceLarge.Location = New System.Drawing.Point(16, 16)
        Me.TileSourceLarge.Name = "TileSourceLarge"
        Me.TileSourceLarge.Size = New System.Drawing.Size(128, 128)
        Me.TileSourceLarge.TabIndex = 27
        Me.TileSourceLarge.TabStop = False
        Me.TileSourceLarge.Visible = False
        '
        'TileSourceSmall
        '
        Me.TileSourceSmall.Image = CType(resources.GetObject("TileSourceSmall.Image"), System.Drawing.Image)
        Me.TileSourceSmall.Location = New System.Drawing.Point(96, 88)
        Me.TileSourceSmall.Name = "TileSourceSmall"
        Me.TileSourceSmall.Size = New System.Drawing.Size(64, 64)
        Me.TileSourceSmall.TabIndex = 30
        Me.TileSourceSmall.TabStop = False
        Me.TileSourceSmall.Visible = False
        '
        'txtLayoutIndex
        '
        Me.txtLayoutIndex.Location = New System.Drawing.Point(284, 6)
        Me.txtLayoutIndex.MaxLength = 3
        Me.txtLayoutIndex.Name = "txtLayoutIndex"
        Me.txtLayoutIndex.Size = New System.Drawing.Size(38, 20)
        Me.txtLayoutIndex.TabIndex = 57
        Me.txtLayoutIndex.Text = "0"
        Me.txtLayoutIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdShow
        '
        Me.cmdShow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdShow.Location = New System.Drawing.Point(264, 32)
        Me.cmdShow.Name = "cmdShow"
        Me.cmdShow.Size = New System.Drawing.Size(78, 24)
        Me.cmdShow.TabIndex = 58
        Me.cmdShow.Text = "Show"
        Me.ToolTips.SetToolTip(Me.cmdShow, "Click here to show the layout entered above.")
        '
        'cmdPrev
        '
        Me.cmdPrev.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdPrev.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrev.Location = New System.Drawing.Point(264, 6)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(16, 20)
        Me.cmdPrev.TabIndex = 60
        Me.cmdPrev.Text = "<"
        Me.ToolTips.SetToolTip(Me.cmdPrev, "Previous Layout")
        '
        'cmdNext
        '
        Me.cmdNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNext.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.Location = New System.Drawing.Point(328, 6)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(16, 20)
        Me.cmdNext.TabIndex = 61
        Me.cmdNext.Text = ">"
        Me.ToolTips.SetToolTip(Me.cmdNext, "Next Layout")
        '
        'pnlCombos
        '
        Me.pnlCombos.AutoScroll = True
        Me.pnlCombos.BackColor = System.Drawing.Color.Black
        Me.pnlCombos.Controls.Add(Me.TileSourceSmall)
        Me.pnlCombos.Controls.Add(Me.picCombos)
        Me.pnlCombos.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCombos.Location = New System.Drawing.Point(348, 0)
        Me.pnlCombos.Name = "pnlCombos"
        Me.pnlCombos.Size = New System.Drawing.Size(286, 176)
        Me.pnlCombos.TabIndex = 62
        '
        'picCombos
        '
        Me.picCombos.BackColor = System.Drawing.Color.Black
        Me.picCombos.Location = New System.Drawing.Point(0, 0)
        Me.picCombos.Name = "picCombos"
        Me.picCombos.Size = New System.Drawing.Size(256, 718)
        Me.picCombos.TabIndex = 63
        Me.picCombos.TabStop = False
        '
        'picLayout
        '
        Me.picLayout.BackColor = System.Drawing.Color.White
        Me.picLayout.Dock = System.Windows.Forms.DockStyle.Left
        Me.picLayout.Location = New System.Drawing.Point(0, 0)
        Me.picLayout.Name = "picLayout"
        Me.picLayout.Size = New System.Drawing.Size(256, 176)
        Me.picLayout.TabIndex = 0
        Me.picLayout.TabStop = False
        '
        'picSelectedTile
        '
        Me.picSelectedTile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSelectedTile.Location = New System.Drawing.Point(328, 78)
        Me.picSelectedTile.Name = "picSelectedTile"
        Me.picSelectedTile.Size = New System.Drawing.Size(10, 90)
        Me.picSelectedTile.TabIndex = 63
        Me.picSelectedTile.TabStop = False
        Me.ToolTips.SetToolTip(Me.picSelectedTile, "Active Combo")
        '
        'lblSelection
        '
        Me.lblSelection.Location = New System.Drawing.Point(282, 78)
        Me.lblSelection.Name = "lblSelection"
        Me.lblSelection.Size = New System.Drawing.Size(40, 16)
        Me.lblSelection.TabIndex = 64
        Me.lblSelection.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTips.SetToolTip(Me.lblSelection, "Active Combo")
        '
        'picHelp
        '
        Me.picHelp.Image = CType(resources.GetObject("picHelp.Image"), System.Drawing.Image)
        Me.picHelp.Location = New System.Drawing.Point(264, 152)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(16, 16)
        Me.picHelp.TabIndex = 65
        Me.picHelp.TabStop = False
        Me.ToolTips.SetToolTip(Me.picHelp, "Quik Help")
        '
        'cmnCombo
        '
        Me.cmnCombo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnComboSelect, Me.cmnComboModify, Me.cmnComboPaste, Me.MenuItem4, Me.MenuItem1, Me.MenuItem3, Me.cmnComboCopytable, Me.cmnComboPasteTable})
        '
        'cmnComboSelect
        '
        Me.cmnComboSelect.Index = 0
        Me.cmnComboSelect.Text = "&Select Combo"
        '
        'cmnComboModify
        '
        Me.cmnComboModify.Index = 1
        Me.cmnComboModify.Text = "&Modify Combo"
        '
        'cmnComboPaste
        '
        Me.cmnComboPaste.Index = 2
        Me.cmnComboPaste.Text = "&Paste Active Combo"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 3
        Me.MenuItem4.Text = "-"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 4
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnComboResetDefault, Me.cmnComboResetAll, Me.MenuItem2, Me.cmnComboClear})
        Me.MenuItem1.Text = "&Reset Combo Table"
        '
        'cmnComboResetDefault
        '
        Me.cmnComboResetDefault.Index = 0
        Me.cmnComboResetDefault.Text = "&Default Combos"
        '
        'cmnComboResetAll
        '
        Me.cmnComboResetAll.Index = 1
        Me.cmnComboResetAll.Text = "&All Combos"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.Text = "-"
        '
        'cmnComboClear
        '
        Me.cmnComboClear.Index = 3
        Me.cmnComboClear.Text = "&Clear Combos"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 5
        Me.MenuItem3.Text = "-"
        '
        'cmnComboCopytable
        '
        Me.cmnComboCopytable.Index = 6
        Me.cmnComboCopytable.Text = "&Copy Combo Table"
        '
        'cmnComboPasteTable
        '
        Me.cmnComboPasteTable.Index = 7
        Me.cmnComboPasteTable.Text = "Paste Combo &Table"
        '
        'cmnLandscape
        '
        Me.cmnLandscape.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnLandscapeFillthis, Me.cmnLandscapeFillActive, Me.MenuItem7, Me.cmnLandscapeSelect})
        '
        'cmnLandscapeFillthis
        '
        Me.cmnLandscapeFillthis.Index = 0
        Me.cmnLandscapeFillthis.Text = "Fill With This Combo"
        '
        'cmnLandscapeFillActive
        '
        Me.cmnLandscapeFillActive.Index = 1
        Me.cmnLandscapeFillActive.Text = "Fill With Active Combo"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 2
        Me.MenuItem7.Text = "-"
        '
        'cmnLandscapeSelect
        '
        Me.cmnLandscapeSelect.Index = 3
        Me.cmnLandscapeSelect.Text = "Select Combo"
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.Black
        Me.Splitter1.Enabled = False
        Me.Splitter1.Location = New System.Drawing.Point(256, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(1, 176)
        Me.Splitter1.TabIndex = 66
        Me.Splitter1.TabStop = False
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.Black
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter2.Enabled = False
        Me.Splitter2.Location = New System.Drawing.Point(347, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(1, 176)
        Me.Splitter2.TabIndex = 67
        Me.Splitter2.TabStop = False
        '
        'frmLayout
        '
        Me.AcceptButton = Me.cmdShow
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(634, 176)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.picHelp)
        Me.Controls.Add(Me.lblSelection)
        Me.Controls.Add(Me.picSelectedTile)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdPrev)
        Me.Controls.Add(Me.TileSourceLarge)
        Me.Controls.Add(Me.cmdShow)
        Me.Controls.Add(Me.txtLayoutIndex)
        Me.Controls.Add(Me.pnlCombos)
        Me.Controls.Add(Me.picLayout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmLayout"
        Me.Text = "Layout Editor"
        CType(Me.TileSourceLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TileSourceSmall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCombos.ResumeLayout(False)
        CType(Me.picCombos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLayout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSelectedTile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtLayoutIndex As System.Windows.Forms.TextBox
    Friend WithEvents TileSourceLarge As System.Windows.Forms.PictureBox
    Friend WithEvents TileSourceSmall As System.Windows.Forms.PictureBox
    Friend WithEvents cmdShow As System.Windows.Forms.Button
    Friend WithEvents cmdPrev As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents pnlCombos As System.Windows.Forms.Panel
    Friend WithEvents picLayout As System.Windows.Forms.PictureBox
    Friend WithEvents picCombos As System.Windows.Forms.PictureBox
    Friend WithEvents picSelectedTile As System.Windows.Forms.PictureBox
    Friend WithEvents lblSelection As System.Windows.Forms.Label
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
    Friend WithEvents cmnCombo As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents cmnComboResetDefault As System.Windows.Forms.MenuItem
    Friend WithEvents cmnComboResetAll As System.Windows.Forms.MenuItem
    Friend WithEvents cmnComboSelect As System.Windows.Forms.MenuItem
    Friend WithEvents cmnComboModify As System.Windows.Forms.MenuItem
    Friend WithEvents cmnComboPaste As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents cmnComboClear As System.Windows.Forms.MenuItem
    Friend WithEvents cmnComboCopytable As System.Windows.Forms.MenuItem
    Friend WithEvents cmnComboPasteTable As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents cmnLandscape As System.Windows.Forms.ContextMenu
    Friend WithEvents cmnLandscapeFillthis As System.Windows.Forms.MenuItem
    Friend WithEvents cmnLandscapeFillActive As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents cmnLandscapeSelect As System.Windows.Forms.MenuItem
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
End Class
