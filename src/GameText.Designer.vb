Partial Class GameText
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

    Friend WithEvents txtEdit As System.Windows.Forms.TextBox
    Friend WithEvents cboTextSelect As System.Windows.Forms.ComboBox
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents statusDisplay As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GameText))
        Me.cboTextSelect = New System.Windows.Forms.ComboBox
        Me.txtEdit = New System.Windows.Forms.TextBox
        Me.picHelp = New System.Windows.Forms.PictureBox
        Me.statusDisplay = New System.Windows.Forms.Label
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboTextSelect
        '
        Me.cboTextSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTextSelect.Items.AddRange(New Object() {"IT'S DANGEROUS TO GO ALONE, TAKE THIS.", "MASTER USING IT AND YOU CAN HAVE THIS.", "TAKE ANY ROAD YOU WANT.", "SECRET IS IN THE TREE AT THE DEAD END.", "LETS PLAY MONEY MAKING GAME.", "PAY ME FOR THE DOOR REPAIR CHARGE.", "SHOW THIS TO THE OLD WOMAN.", "MEET THE OLD MAN AT THE GRAVE.", "BUY MEDICINE BEFORE YOU GO.", "PAY ME AND I'LL TALK.", "THIS AIN'T ENOUGH TO TALK.", "GO UP, UP, THE MOUNTAIN AHEAD.", "GO NORTH,WEST,SOUTH,WEST TO THE FOREST OF MAZE (?)", "BOY, YOU'RE RICH.", "BUY SOMETHING, WILL YA!", "BOY THIS IS REALLY EXPENSIVE.", "TAKE ANY ONE YOU WANT.", "IT'S A SECRET TO EVERYBODY.", "GRUMBLE GRUMBLE...", "EASTMOST PENNINSULA IS THE SECRET.", "DODONGO DISLIKES SMOKE.", "DID YOU GET THE SWORD FROM THE OLD MAN ON TOP OF HTE WATERFALL.", "WALK INTO THE WATERFALL.", "SECRET POWER IS SAID TO BE IN THE ARROW.", "DIGDOGGER HATES CERTAIN KINDS OF SOUND.", "BET YOU'D LIKE TO HAVE MORE BOMBS.", "IF YOU GO IN THE DIRECTION OF THE ARROW.", "LEAVE YOUR LIFE OR MONEY.", "THERE ARE SECRETS WHERE FAIRIES DONT LIVE.", "AIM AT THE EYES OF GOHMA.", "SOUTH OF ARROW MARK HIDES A SECRET.", "THERE'S A SECRET IN THE TIP OF THE NOSE.", "SPECTACLE ROCK IS AN ENTRANCE TO DEATH.", "87TH ENEMY HAD THE BOMB. (?)", "ONE WHO DOES NOT HAVE TRIFORCE CAN'T GO IN.", "PATRA HAS THE MAP.", "GO TO THE NEXT ROOM.", "EYES OF SKULL HAS A SECRET."})
        Me.cboTextSelect.Location = New System.Drawing.Point(8, 8)
        Me.cboTextSelect.Name = "cboTextSelect"
        Me.cboTextSelect.Size = New System.Drawing.Size(320, 21)
        Me.cboTextSelect.TabIndex = 1
        '
        'txtEdit
        '
        Me.txtEdit.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEdit.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEdit.Location = New System.Drawing.Point(8, 35)
        Me.txtEdit.Multiline = True
        Me.txtEdit.Name = "txtEdit"
        Me.txtEdit.Size = New System.Drawing.Size(320, 59)
        Me.txtEdit.TabIndex = 2
        '
        'picHelp
        '
        Me.picHelp.Image = CType(resources.GetObject("picHelp.Image"), System.Drawing.Image)
        Me.picHelp.Location = New System.Drawing.Point(8, 100)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(16, 16)
        Me.picHelp.TabIndex = 7
        Me.picHelp.TabStop = False
        '
        'statusDisplay
        '
        Me.statusDisplay.AutoSize = True
        Me.statusDisplay.Location = New System.Drawing.Point(30, 103)
        Me.statusDisplay.Name = "statusDisplay"
        Me.statusDisplay.Size = New System.Drawing.Size(77, 13)
        Me.statusDisplay.TabIndex = 8
        Me.statusDisplay.Text = "Select a string."
        '
        'GameText
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(336, 123)
        Me.Controls.Add(Me.statusDisplay)
        Me.Controls.Add(Me.picHelp)
        Me.Controls.Add(Me.txtEdit)
        Me.Controls.Add(Me.cboTextSelect)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GameText"
        Me.Text = "Text Editor"
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
