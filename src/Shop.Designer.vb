Partial Class Shop
    Inherits System.Windows.Forms.UserControl

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Combo As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Shop))
        Me.Combo = New System.Windows.Forms.ComboBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'Combo
        '
        Me.Combo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo.ItemHeight = 18
        Me.Combo.Items.AddRange(New Object() {"Bombs (4)", "Sword", "White Sword", "Magic Sword", "Bait", "Recorder", "Blue Candle", "Red Candle", "Arrow", "Silver Arrow", "Bow", "Magic Key", "Raft", "Ladder", "?", "5 rupies", "Wand", "Book", "Blue Ring", "Red Ring", "Amulet", "Letter", "Compass", "Map", "Rupie", "Key", "Container Heart", "Triforce", "Large Sheild", "Boomrang", "Magic Boomrang", "Blue Potion", "Red Potion", "Clock", "Heart", "Fairy", "Fairy"})
        Me.Combo.Location = New System.Drawing.Point(0, 0)
        Me.Combo.Name = "Combo"
        Me.Combo.Size = New System.Drawing.Size(176, 24)
        Me.Combo.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Shop
        '
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Combo)
        Me.Name = "Shop"
        Me.Size = New System.Drawing.Size(176, 32)
        Me.ResumeLayout(False)

    End Sub

End Class
