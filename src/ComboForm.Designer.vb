Partial Class ComboForm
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

    Friend WithEvents picCombos As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.picCombos = New System.Windows.Forms.PictureBox
        CType(Me.picCombos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picCombos
        '
        Me.picCombos.BackColor = System.Drawing.Color.Black
        Me.picCombos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCombos.Location = New System.Drawing.Point(0, 0)
        Me.picCombos.Name = "picCombos"
        Me.picCombos.Size = New System.Drawing.Size(256, 718)
        Me.picCombos.TabIndex = 0
        Me.picCombos.TabStop = False
        '
        'ComboForm
        '
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(274, 360)
        Me.Controls.Add(Me.picCombos)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ComboForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pick a Combo"
        CType(Me.picCombos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
