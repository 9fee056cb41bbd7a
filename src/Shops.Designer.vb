Partial Class Shops
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    Friend WithEvents Shop1 As DraroRia.Shop
    Friend WithEvents Shop2 As DraroRia.Shop
    Friend WithEvents Shop3 As DraroRia.Shop
    Friend WithEvents Shop8 As DraroRia.Shop
    Friend WithEvents Shop11 As DraroRia.Shop
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Shops))
        Me.Shop1 = New DraroRia.Shop
        Me.Shop2 = New DraroRia.Shop
        Me.Shop3 = New DraroRia.Shop
        Me.Shop6 = New DraroRia.Shop
        Me.Shop5 = New DraroRia.Shop
        Me.Shop4 = New DraroRia.Shop
        Me.Shop9 = New DraroRia.Shop
        Me.Shop8 = New DraroRia.Shop
        Me.Shop7 = New DraroRia.Shop
        Me.Shop12 = New DraroRia.Shop
        Me.Shop11 = New DraroRia.Shop
        Me.Shop10 = New DraroRia.Shop
        Me.txtPrice1 = New System.Windows.Forms.TextBox
        Me.txtPrice2 = New System.Windows.Forms.TextBox
        Me.txtPrice3 = New System.Windows.Forms.TextBox
        Me.txtPrice6 = New System.Windows.Forms.TextBox
        Me.txtPrice5 = New System.Windows.Forms.TextBox
        Me.txtPrice4 = New System.Windows.Forms.TextBox
        Me.txtPrice9 = New System.Windows.Forms.TextBox
        Me.txtPrice8 = New System.Windows.Forms.TextBox
        Me.txtPrice7 = New System.Windows.Forms.TextBox
        Me.txtPrice12 = New System.Windows.Forms.TextBox
        Me.txtPrice11 = New System.Windows.Forms.TextBox
        Me.txtPrice10 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Shop1
        '
        Me.Shop1.Location = New System.Drawing.Point(8, 24)
        Me.Shop1.Name = "Shop1"
        Me.Shop1.Size = New System.Drawing.Size(168, 21)
        Me.Shop1.TabIndex = 0
        Me.Shop1.Tag = "0"
        '
        'Shop2
        '
        Me.Shop2.Location = New System.Drawing.Point(8, 48)
        Me.Shop2.Name = "Shop2"
        Me.Shop2.Size = New System.Drawing.Size(168, 21)
        Me.Shop2.TabIndex = 1
        Me.Shop2.Tag = "1"
        '
        'Shop3
        '
        Me.Shop3.Location = New System.Drawing.Point(8, 72)
        Me.Shop3.Name = "Shop3"
        Me.Shop3.Size = New System.Drawing.Size(168, 21)
        Me.Shop3.TabIndex = 2
        Me.Shop3.Tag = "2"
        '
        'Shop6
        '
        Me.Shop6.Location = New System.Drawing.Point(8, 160)
        Me.Shop6.Name = "Shop6"
        Me.Shop6.Size = New System.Drawing.Size(168, 21)
        Me.Shop6.TabIndex = 5
        Me.Shop6.Tag = "5"
        '
        'Shop5
        '
        Me.Shop5.Location = New System.Drawing.Point(8, 136)
        Me.Shop5.Name = "Shop5"
        Me.Shop5.Size = New System.Drawing.Size(168, 21)
        Me.Shop5.TabIndex = 4
        Me.Shop5.Tag = "4"
        '
        'Shop4
        '
        Me.Shop4.Location = New System.Drawing.Point(8, 112)
        Me.Shop4.Name = "Shop4"
        Me.Shop4.Size = New System.Drawing.Size(168, 21)
        Me.Shop4.TabIndex = 3
        Me.Shop4.Tag = "3"
        '
        'Shop9
        '
        Me.Shop9.Location = New System.Drawing.Point(8, 248)
        Me.Shop9.Name = "Shop9"
        Me.Shop9.Size = New System.Drawing.Size(168, 21)
        Me.Shop9.TabIndex = 8
        Me.Shop9.Tag = "8"
        '
        'Shop8
        '
        Me.Shop8.Location = New System.Drawing.Point(8, 224)
        Me.Shop8.Name = "Shop8"
        Me.Shop8.Size = New System.Drawing.Size(168, 21)
        Me.Shop8.TabIndex = 7
        Me.Shop8.Tag = "7"
        '
        'Shop7
        '
        Me.Shop7.Location = New System.Drawing.Point(8, 200)
        Me.Shop7.Name = "Shop7"
        Me.Shop7.Size = New System.Drawing.Size(168, 21)
        Me.Shop7.TabIndex = 6
        Me.Shop7.Tag = "6"
        '
        'Shop12
        '
        Me.Shop12.Location = New System.Drawing.Point(8, 336)
        Me.Shop12.Name = "Shop12"
        Me.Shop12.Size = New System.Drawing.Size(168, 21)
        Me.Shop12.TabIndex = 11
        Me.Shop12.Tag = "11"
        '
        'Shop11
        '
        Me.Shop11.Location = New System.Drawing.Point(8, 312)
        Me.Shop11.Name = "Shop11"
        Me.Shop11.Size = New System.Drawing.Size(168, 21)
        Me.Shop11.TabIndex = 10
        Me.Shop11.Tag = "10"
        '
        'Shop10
        '
        Me.Shop10.Location = New System.Drawing.Point(8, 288)
        Me.Shop10.Name = "Shop10"
        Me.Shop10.Size = New System.Drawing.Size(168, 21)
        Me.Shop10.TabIndex = 9
        Me.Shop10.Tag = "9"
        '
        'txtPrice1
        '
        Me.txtPrice1.Location = New System.Drawing.Point(192, 24)
        Me.txtPrice1.Name = "txtPrice1"
        Me.txtPrice1.Size = New System.Drawing.Size(48, 20)
        Me.txtPrice1.TabIndex = 12
        Me.txtPrice1.Tag = "0"
        Me.txtPrice1.Text = "0"
        '
        'txtPrice2
        '
        Me.txtPrice2.Location = New System.Drawing.Point(192, 48)
        Me.txtPrice2.Name = "txtPrice2"
        Me.txtPrice2.Size = New System.Drawing.Size(48, 20)
        Me.txtPrice2.TabIndex = 13
        Me.txtPrice2.Tag = "1"
        Me.txtPrice2.Text = "0"
        '
        'txtPrice3
        '
        Me.txtPrice3.Location = New System.Drawing.Point(192, 72)
        Me.txtPrice3.Name = "txtPrice3"
        Me.txtPrice3.Size = New System.Drawing.Size(48, 20)
        Me.txtPrice3.TabIndex = 14
        Me.txtPrice3.Tag = "2"
        Me.txtPrice3.Text = "0"
        '
        'txtPrice6
        '
        Me.txtPrice6.Location = New System.Drawing.Point(192, 160)
        Me.txtPrice6.Name = "txtPrice6"
        Me.txtPrice6.Size = New System.Drawing.Size(48, 20)
        Me.txtPrice6.TabIndex = 17
        Me.txtPrice6.Tag = "5"
        Me.txtPrice6.Text = "0"
        '
        'txtPrice5
        '
        Me.txtPrice5.Location = New System.Drawing.Point(192, 136)
        Me.txtPrice5.Name = "txtPrice5"
        Me.txtPrice5.Size = New System.Drawing.Size(48, 20)
        Me.txtPrice5.TabIndex = 16
        Me.txtPrice5.Tag = "4"
        Me.txtPrice5.Text = "0"
        '
        'txtPrice4
        '
        Me.txtPrice4.Location = New System.Drawing.Point(192, 112)
        Me.txtPrice4.Name = "txtPrice4"
        Me.txtPrice4.Size = New System.Drawing.Size(48, 20)
        Me.txtPrice4.TabIndex = 15
        Me.txtPrice4.Tag = "3"
        Me.txtPrice4.Text = "0"
        '
        'txtPrice9
        '
        Me.txtPrice9.Location = New System.Drawing.Point(192, 248)
        Me.txtPrice9.Name = "txtPrice9"
        Me.txtPrice9.Size = New System.Drawing.Size(48, 20)
        Me.txtPrice9.TabIndex = 20
        Me.txtPrice9.Tag = "8"
        Me.txtPrice9.Text = "0"
        '
        'txtPrice8
        '
        Me.txtPrice8.Location = New System.Drawing.Point(192, 224)
        Me.txtPrice8.Name = "txtPrice8"
        Me.txtPrice8.Size = New System.Drawing.Size(48, 20)
        Me.txtPrice8.TabIndex = 19
        Me.txtPrice8.Tag = "7"
        Me.txtPrice8.Text = "0"
        '
        'txtPrice7
        '
        Me.txtPrice7.Location = New System.Drawing.Point(192, 200)
        Me.txtPrice7.Name = "txtPrice7"
        Me.txtPrice7.Size = New System.Drawing.Size(48, 20)
        Me.txtPrice7.TabIndex = 18
        Me.txtPrice7.Tag = "6"
        Me.txtPrice7.Text = "0"
        '
        'txtPrice12
        '
        Me.txtPrice12.Location = New System.Drawing.Point(192, 336)
        Me.txtPrice12.Name = "txtPrice12"
        Me.txtPrice12.Size = New System.Drawing.Size(48, 20)
        Me.txtPrice12.TabIndex = 23
        Me.txtPrice12.Tag = "11"
        Me.txtPrice12.Text = "0"
        '
        'txtPrice11
        '
        Me.txtPrice11.Location = New System.Drawing.Point(192, 312)
        Me.txtPrice11.Name = "txtPrice11"
        Me.txtPrice11.Size = New System.Drawing.Size(48, 20)
        Me.txtPrice11.TabIndex = 22
        Me.txtPrice11.Tag = "10"
        Me.txtPrice11.Text = "0"
        '
        'txtPrice10
        '
        Me.txtPrice10.Location = New System.Drawing.Point(192, 288)
        Me.txtPrice10.Name = "txtPrice10"
        Me.txtPrice10.Size = New System.Drawing.Size(48, 20)
        Me.txtPrice10.TabIndex = 21
        Me.txtPrice10.Tag = "9"
        Me.txtPrice10.Text = "0"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Shop 1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Shop 2"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 272)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Shop 4"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Shop 3"
        '
        'Shops
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(248, 366)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPrice12)
        Me.Controls.Add(Me.txtPrice11)
        Me.Controls.Add(Me.txtPrice10)
        Me.Controls.Add(Me.txtPrice9)
        Me.Controls.Add(Me.txtPrice8)
        Me.Controls.Add(Me.txtPrice7)
        Me.Controls.Add(Me.txtPrice6)
        Me.Controls.Add(Me.txtPrice5)
        Me.Controls.Add(Me.txtPrice4)
        Me.Controls.Add(Me.txtPrice3)
        Me.Controls.Add(Me.txtPrice2)
        Me.Controls.Add(Me.txtPrice1)
        Me.Controls.Add(Me.Shop12)
        Me.Controls.Add(Me.Shop11)
        Me.Controls.Add(Me.Shop10)
        Me.Controls.Add(Me.Shop9)
        Me.Controls.Add(Me.Shop8)
        Me.Controls.Add(Me.Shop7)
        Me.Controls.Add(Me.Shop6)
        Me.Controls.Add(Me.Shop5)
        Me.Controls.Add(Me.Shop4)
        Me.Controls.Add(Me.Shop3)
        Me.Controls.Add(Me.Shop2)
        Me.Controls.Add(Me.Shop1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Shops"
        Me.Text = "Shop Editor"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtPrice1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice6 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice5 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice4 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice9 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice8 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice7 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice12 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice11 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice10 As System.Windows.Forms.TextBox
    Friend WithEvents Shop6 As DraroRia.Shop
    Friend WithEvents Shop5 As DraroRia.Shop
    Friend WithEvents Shop4 As DraroRia.Shop
    Friend WithEvents Shop9 As DraroRia.Shop
    Friend WithEvents Shop7 As DraroRia.Shop
    Friend WithEvents Shop12 As DraroRia.Shop
    Friend WithEvents Shop10 As DraroRia.Shop
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
