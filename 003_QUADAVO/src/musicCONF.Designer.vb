<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class musicCONF
	Inherits System.Windows.Forms.Form

	'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
				
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Richiesto da Progettazione Windows Form
	Private components As System.ComponentModel.IContainer

	'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
	'Può essere modificata in Progettazione Windows Form.  
	'Non modificarla nell'editor del codice.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.CANC_BUT = New System.Windows.Forms.Button()
        Me.ZACLIST = New System.Windows.Forms.ListBox()
        Me.MUSIC_GRP = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MUTE_LAB = New System.Windows.Forms.Label()
        Me.MUSIC_NUM = New System.Windows.Forms.NumericUpDown()
        Me.MUTE_MUSIC = New System.Windows.Forms.CheckBox()
        Me.MUSIC_VOL = New System.Windows.Forms.TrackBar()
        Me.MUSIC_GRP.SuspendLayout()
        CType(Me.MUSIC_NUM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MUSIC_VOL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(136, 206)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(75, 23)
        Me.OK_BUT.TabIndex = 1
        Me.OK_BUT.Text = "Ok"
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'CANC_BUT
        '
        Me.CANC_BUT.Location = New System.Drawing.Point(217, 206)
        Me.CANC_BUT.Name = "CANC_BUT"
        Me.CANC_BUT.Size = New System.Drawing.Size(75, 23)
        Me.CANC_BUT.TabIndex = 2
        Me.CANC_BUT.Text = "Cancel"
        Me.CANC_BUT.UseVisualStyleBackColor = True
        '
        'ZACLIST
        '
        Me.ZACLIST.FormattingEnabled = True
        Me.ZACLIST.Location = New System.Drawing.Point(12, 12)
        Me.ZACLIST.Name = "ZACLIST"
        Me.ZACLIST.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ZACLIST.Size = New System.Drawing.Size(268, 186)
        Me.ZACLIST.TabIndex = 3
        '
        'MUSIC_GRP
        '
        Me.MUSIC_GRP.Controls.Add(Me.Label1)
        Me.MUSIC_GRP.Controls.Add(Me.MUTE_LAB)
        Me.MUSIC_GRP.Controls.Add(Me.MUSIC_NUM)
        Me.MUSIC_GRP.Controls.Add(Me.MUTE_MUSIC)
        Me.MUSIC_GRP.Controls.Add(Me.MUSIC_VOL)
        Me.MUSIC_GRP.Enabled = False
        Me.MUSIC_GRP.Location = New System.Drawing.Point(286, 12)
        Me.MUSIC_GRP.Name = "MUSIC_GRP"
        Me.MUSIC_GRP.Size = New System.Drawing.Size(122, 181)
        Me.MUSIC_GRP.TabIndex = 29
        Me.MUSIC_GRP.TabStop = False
        Me.MUSIC_GRP.Text = "Music"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Volume"
        '
        'MUTE_LAB
        '
        Me.MUTE_LAB.AutoSize = True
        Me.MUTE_LAB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MUTE_LAB.Location = New System.Drawing.Point(24, 154)
        Me.MUTE_LAB.Name = "MUTE_LAB"
        Me.MUTE_LAB.Size = New System.Drawing.Size(42, 13)
        Me.MUTE_LAB.TabIndex = 27
        Me.MUTE_LAB.Text = "MUTE"
        Me.MUTE_LAB.Visible = False
        '
        'MUSIC_NUM
        '
        Me.MUSIC_NUM.Location = New System.Drawing.Point(24, 151)
        Me.MUSIC_NUM.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.MUSIC_NUM.Minimum = New Decimal(New Integer() {72, 0, 0, -2147483648})
        Me.MUSIC_NUM.Name = "MUSIC_NUM"
        Me.MUSIC_NUM.Size = New System.Drawing.Size(43, 20)
        Me.MUSIC_NUM.TabIndex = 25
        '
        'MUTE_MUSIC
        '
        Me.MUTE_MUSIC.AutoSize = True
        Me.MUTE_MUSIC.Location = New System.Drawing.Point(74, 153)
        Me.MUTE_MUSIC.Name = "MUTE_MUSIC"
        Me.MUTE_MUSIC.Size = New System.Drawing.Size(50, 17)
        Me.MUTE_MUSIC.TabIndex = 26
        Me.MUTE_MUSIC.Text = "Mute"
        Me.MUTE_MUSIC.UseVisualStyleBackColor = True
        '
        'MUSIC_VOL
        '
        Me.MUSIC_VOL.Location = New System.Drawing.Point(37, 42)
        Me.MUSIC_VOL.Maximum = 14
        Me.MUSIC_VOL.Name = "MUSIC_VOL"
        Me.MUSIC_VOL.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.MUSIC_VOL.Size = New System.Drawing.Size(45, 104)
        Me.MUSIC_VOL.TabIndex = 24
        '
        'musicCONF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(425, 240)
        Me.Controls.Add(Me.MUSIC_GRP)
        Me.Controls.Add(Me.ZACLIST)
        Me.Controls.Add(Me.CANC_BUT)
        Me.Controls.Add(Me.OK_BUT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "musicCONF"
        Me.Text = "Music configuration"
        Me.MUSIC_GRP.ResumeLayout(False)
        Me.MUSIC_GRP.PerformLayout()
        CType(Me.MUSIC_NUM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MUSIC_VOL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_BUT As System.Windows.Forms.Button
    Friend WithEvents CANC_BUT As System.Windows.Forms.Button
    Friend WithEvents ZACLIST As System.Windows.Forms.ListBox
    Friend WithEvents MUSIC_GRP As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MUTE_LAB As System.Windows.Forms.Label
    Friend WithEvents MUSIC_NUM As System.Windows.Forms.NumericUpDown
    Friend WithEvents MUTE_MUSIC As System.Windows.Forms.CheckBox
    Friend WithEvents MUSIC_VOL As System.Windows.Forms.TrackBar
End Class
