<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class preMain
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NEW_LAB = New System.Windows.Forms.Label()
        Me.KEYSW_LAB = New System.Windows.Forms.Label()
        Me.NEWPROJ_BUT = New System.Windows.Forms.Button()
        Me.OPEN_BUT = New System.Windows.Forms.Button()
        Me.IMP_LAB = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(182, 131)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Open project"
        '
        'NEW_LAB
        '
        Me.NEW_LAB.AutoSize = True
        Me.NEW_LAB.Location = New System.Drawing.Point(42, 131)
        Me.NEW_LAB.Name = "NEW_LAB"
        Me.NEW_LAB.Size = New System.Drawing.Size(64, 13)
        Me.NEW_LAB.TabIndex = 4
        Me.NEW_LAB.Text = "New project"
        '
        'KEYSW_LAB
        '
        Me.KEYSW_LAB.Location = New System.Drawing.Point(0, 0)
        Me.KEYSW_LAB.Name = "KEYSW_LAB"
        Me.KEYSW_LAB.Size = New System.Drawing.Size(99, 23)
        Me.KEYSW_LAB.TabIndex = 6
        '
        'NEWPROJ_BUT
        '
        Me.NEWPROJ_BUT.BackgroundImage = My.Resources.Resources.btnNew
        Me.NEWPROJ_BUT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.NEWPROJ_BUT.Location = New System.Drawing.Point(45, 68)
        Me.NEWPROJ_BUT.Name = "NEWPROJ_BUT"
        Me.NEWPROJ_BUT.Size = New System.Drawing.Size(60, 59)
        Me.NEWPROJ_BUT.TabIndex = 1
        Me.NEWPROJ_BUT.UseVisualStyleBackColor = True
        '
        'OPEN_BUT
        '
        Me.OPEN_BUT.BackgroundImage = My.Resources.Resources.btnOpen
        Me.OPEN_BUT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.OPEN_BUT.Location = New System.Drawing.Point(185, 68)
        Me.OPEN_BUT.Name = "OPEN_BUT"
        Me.OPEN_BUT.Size = New System.Drawing.Size(60, 59)
        Me.OPEN_BUT.TabIndex = 0
        Me.OPEN_BUT.UseVisualStyleBackColor = True
        '
        'IMP_LAB
        '
        Me.IMP_LAB.AutoSize = True
        Me.IMP_LAB.Location = New System.Drawing.Point(333, 74)
        Me.IMP_LAB.Name = "IMP_LAB"
        Me.IMP_LAB.Size = New System.Drawing.Size(0, 13)
        Me.IMP_LAB.TabIndex = 3
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.quadavo
        Me.PictureBox1.Location = New System.Drawing.Point(35, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(213, 62)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'preMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 154)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.KEYSW_LAB)
        Me.Controls.Add(Me.NEW_LAB)
        Me.Controls.Add(Me.IMP_LAB)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NEWPROJ_BUT)
        Me.Controls.Add(Me.OPEN_BUT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "preMain"
        Me.Text = "SECUREAUDIO VER 1.06"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OPEN_BUT As System.Windows.Forms.Button
    Friend WithEvents NEWPROJ_BUT As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NEW_LAB As System.Windows.Forms.Label
    Friend WithEvents KEYSW_LAB As System.Windows.Forms.Label
    Friend WithEvents IMP_LAB As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
