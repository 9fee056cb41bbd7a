Partial Class frmShowMap
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If

            If Not picMap.Image Is Nothing Then
                picMap.Image.Dispose()
                picMap.Image = Nothing
            End If

        End If

        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents picMap As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cdgSave As System.Windows.Forms.SaveFileDialog
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmShowMap))
        Me.picMap = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cdgSave = New System.Windows.Forms.SaveFileDialog
        Me.SuspendLayout()
        '
        'picMap
        '
        Me.picMap.Location = New System.Drawing.Point(0, 16)
        Me.picMap.Name = "picMap"
        Me.picMap.Size = New System.Drawing.Size(136, 96)
        Me.picMap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMap.TabIndex = 0
        Me.picMap.TabStop = False
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(232, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Click here to save this map"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cdgSave
        '
        Me.cdgSave.Filter = "Bitmap (*.bmp)|*.bmp|Low quality jpeg (*.jpg;*.jpeg)|*.jpg; *.jpeg|High quality jpe" & _
        "g (*.jpg; *.jpeg)|*.jpg;*.jpeg"
        Me.cdgSave.Title = "Save Map"
        '
        'frmShowMap
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(232, 188)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picMap)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmShowMap"
        Me.Text = "Overworld Map"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
End Class
