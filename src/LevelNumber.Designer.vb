<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LevelNumber
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtLevel01 As System.Windows.Forms.TextBox
    Friend WithEvents txtLevel02 As System.Windows.Forms.TextBox
    Friend WithEvents txtLevel03 As System.Windows.Forms.TextBox
    Friend WithEvents txtLevel12 As System.Windows.Forms.TextBox
    Friend WithEvents txtLevel11 As System.Windows.Forms.TextBox
    Friend WithEvents txtLevel10 As System.Windows.Forms.TextBox
    Friend WithEvents txtLevel15 As System.Windows.Forms.TextBox
    Friend WithEvents txtLevel14 As System.Windows.Forms.TextBox
    Friend WithEvents txtLevel13 As System.Windows.Forms.TextBox
    Friend WithEvents txtLevel05 As System.Windows.Forms.TextBox
    Friend WithEvents txtLevel00 As System.Windows.Forms.TextBox
    Friend WithEvents txtLevel04 As System.Windows.Forms.TextBox
    Friend WithEvents txtLevel18 As System.Windows.Forms.TextBox
    Friend WithEvents txtLevel17 As System.Windows.Forms.TextBox
    Friend WithEvents txtLevel16 As System.Windows.Forms.TextBox
    Friend WithEvents txtLevel08 As System.Windows.Forms.TextBox
    Friend WithEvents txtLevel07 As System.Windows.Forms.TextBox
    Friend WithEvents txtLevel06 As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(LevelNumber))
        Me.txtLevel01 = New System.Windows.Forms.TextBox
        Me.txtLevel02 = New System.Windows.Forms.TextBox
        Me.txtLevel03 = New System.Windows.Forms.TextBox
        Me.txtLevel12 = New System.Windows.Forms.TextBox
        Me.txtLevel11 = New System.Windows.Forms.TextBox
        Me.txtLevel10 = New System.Windows.Forms.TextBox
        Me.txtLevel15 = New System.Windows.Forms.TextBox
        Me.txtLevel14 = New System.Windows.Forms.TextBox
        Me.txtLevel13 = New System.Windows.Forms.TextBox
        Me.txtLevel05 = New System.Windows.Forms.TextBox
        Me.txtLevel00 = New System.Windows.Forms.TextBox
        Me.txtLevel04 = New System.Windows.Forms.TextBox
        Me.txtLevel18 = New System.Windows.Forms.TextBox
        Me.txtLevel17 = New System.Windows.Forms.TextBox
        Me.txtLevel16 = New System.Windows.Forms.TextBox
        Me.txtLevel08 = New System.Windows.Forms.TextBox
        Me.txtLevel07 = New System.Windows.Forms.TextBox
        Me.txtLevel06 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtLevel01
        '
        Me.txtLevel01.Location = New System.Drawing.Point(40, 8)
        Me.txtLevel01.Name = "txtLevel01"
        Me.txtLevel01.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel01.TabIndex = 0
        Me.txtLevel01.Tag = "01"
        Me.txtLevel01.Text = ""
        '
        'txtLevel02
        '
        Me.txtLevel02.Location = New System.Drawing.Point(72, 8)
        Me.txtLevel02.Name = "txtLevel02"
        Me.txtLevel02.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel02.TabIndex = 1
        Me.txtLevel02.Tag = "02"
        Me.txtLevel02.Text = ""
        '
        'txtLevel03
        '
        Me.txtLevel03.Location = New System.Drawing.Point(104, 8)
        Me.txtLevel03.Name = "txtLevel03"
        Me.txtLevel03.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel03.TabIndex = 2
        Me.txtLevel03.Tag = "03"
        Me.txtLevel03.Text = ""
        '
        'txtLevel12
        '
        Me.txtLevel12.Location = New System.Drawing.Point(72, 32)
        Me.txtLevel12.Name = "txtLevel12"
        Me.txtLevel12.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel12.TabIndex = 5
        Me.txtLevel12.Tag = "12"
        Me.txtLevel12.Text = ""
        '
        'txtLevel11
        '
        Me.txtLevel11.Location = New System.Drawing.Point(40, 32)
        Me.txtLevel11.Name = "txtLevel11"
        Me.txtLevel11.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel11.TabIndex = 4
        Me.txtLevel11.Tag = "11"
        Me.txtLevel11.Text = ""
        '
        'txtLevel10
        '
        Me.txtLevel10.Location = New System.Drawing.Point(8, 32)
        Me.txtLevel10.Name = "txtLevel10"
        Me.txtLevel10.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel10.TabIndex = 3
        Me.txtLevel10.Tag = "10"
        Me.txtLevel10.Text = ""
        '
        'txtLevel15
        '
        Me.txtLevel15.Location = New System.Drawing.Point(168, 32)
        Me.txtLevel15.Name = "txtLevel15"
        Me.txtLevel15.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel15.TabIndex = 11
        Me.txtLevel15.Tag = "15"
        Me.txtLevel15.Text = ""
        '
        'txtLevel14
        '
        Me.txtLevel14.Location = New System.Drawing.Point(136, 32)
        Me.txtLevel14.Name = "txtLevel14"
        Me.txtLevel14.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel14.TabIndex = 10
        Me.txtLevel14.Tag = "14"
        Me.txtLevel14.Text = ""
        '
        'txtLevel13
        '
        Me.txtLevel13.Location = New System.Drawing.Point(104, 32)
        Me.txtLevel13.Name = "txtLevel13"
        Me.txtLevel13.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel13.TabIndex = 9
        Me.txtLevel13.Tag = "13"
        Me.txtLevel13.Text = ""
        '
        'txtLevel05
        '
        Me.txtLevel05.Location = New System.Drawing.Point(168, 8)
        Me.txtLevel05.Name = "txtLevel05"
        Me.txtLevel05.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel05.TabIndex = 8
        Me.txtLevel05.Tag = "05"
        Me.txtLevel05.Text = ""
        '
        'txtLevel00
        '
        Me.txtLevel00.Location = New System.Drawing.Point(8, 8)
        Me.txtLevel00.Name = "txtLevel00"
        Me.txtLevel00.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel00.TabIndex = 7
        Me.txtLevel00.Tag = "00"
        Me.txtLevel00.Text = ""
        '
        'txtLevel04
        '
        Me.txtLevel04.Location = New System.Drawing.Point(136, 8)
        Me.txtLevel04.Name = "txtLevel04"
        Me.txtLevel04.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel04.TabIndex = 6
        Me.txtLevel04.Tag = "04"
        Me.txtLevel04.Text = ""
        '
        'txtLevel18
        '
        Me.txtLevel18.Location = New System.Drawing.Point(264, 32)
        Me.txtLevel18.Name = "txtLevel18"
        Me.txtLevel18.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel18.TabIndex = 17
        Me.txtLevel18.Tag = "18"
        Me.txtLevel18.Text = ""
        '
        'txtLevel17
        '
        Me.txtLevel17.Location = New System.Drawing.Point(232, 32)
        Me.txtLevel17.Name = "txtLevel17"
        Me.txtLevel17.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel17.TabIndex = 16
        Me.txtLevel17.Tag = "17"
        Me.txtLevel17.Text = ""
        '
        'txtLevel16
        '
        Me.txtLevel16.Location = New System.Drawing.Point(200, 32)
        Me.txtLevel16.Name = "txtLevel16"
        Me.txtLevel16.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel16.TabIndex = 15
        Me.txtLevel16.Tag = "16"
        Me.txtLevel16.Text = ""
        '
        'txtLevel08
        '
        Me.txtLevel08.Location = New System.Drawing.Point(264, 8)
        Me.txtLevel08.Name = "txtLevel08"
        Me.txtLevel08.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel08.TabIndex = 14
        Me.txtLevel08.Tag = "08"
        Me.txtLevel08.Text = ""
        '
        'txtLevel07
        '
        Me.txtLevel07.Location = New System.Drawing.Point(232, 8)
        Me.txtLevel07.Name = "txtLevel07"
        Me.txtLevel07.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel07.TabIndex = 13
        Me.txtLevel07.Tag = "07"
        Me.txtLevel07.Text = ""
        '
        'txtLevel06
        '
        Me.txtLevel06.Location = New System.Drawing.Point(200, 8)
        Me.txtLevel06.Name = "txtLevel06"
        Me.txtLevel06.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel06.TabIndex = 12
        Me.txtLevel06.Tag = "06"
        Me.txtLevel06.Text = ""
        '
        'LevelNumber
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(296, 62)
        Me.Controls.Add(Me.txtLevel18)
        Me.Controls.Add(Me.txtLevel17)
        Me.Controls.Add(Me.txtLevel16)
        Me.Controls.Add(Me.txtLevel08)
        Me.Controls.Add(Me.txtLevel07)
        Me.Controls.Add(Me.txtLevel06)
        Me.Controls.Add(Me.txtLevel15)
        Me.Controls.Add(Me.txtLevel14)
        Me.Controls.Add(Me.txtLevel13)
        Me.Controls.Add(Me.txtLevel05)
        Me.Controls.Add(Me.txtLevel00)
        Me.Controls.Add(Me.txtLevel04)
        Me.Controls.Add(Me.txtLevel12)
        Me.Controls.Add(Me.txtLevel11)
        Me.Controls.Add(Me.txtLevel10)
        Me.Controls.Add(Me.txtLevel03)
        Me.Controls.Add(Me.txtLevel02)
        Me.Controls.Add(Me.txtLevel01)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LevelNumber"
        Me.Text = "Level Numbers"
        Me.ResumeLayout(False)

    End Sub

End Class
