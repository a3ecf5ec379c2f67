<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SWKEY_ASK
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.OK_BUT = New System.Windows.Forms.Button
        Me.EN_MSG_ZAC = New System.Windows.Forms.RadioButton
        Me.EN_VIRTUAL_KBD = New System.Windows.Forms.RadioButton
        Me.EN_REC_MSG = New System.Windows.Forms.RadioButton
        Me.SERIAL_ID = New System.Windows.Forms.TextBox
        Me.ID_LAB = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = My.Resources.Resources.btnAskKey
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(84, 141)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'OK_BUT
        '
        Me.OK_BUT.Enabled = False
        Me.OK_BUT.Location = New System.Drawing.Point(170, 130)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(75, 23)
        Me.OK_BUT.TabIndex = 2
        Me.OK_BUT.Text = Global.BEST_LIB.Funzioni.GetMess(328)
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'EN_MSG_ZAC
        '
        Me.EN_MSG_ZAC.AutoSize = True
        Me.EN_MSG_ZAC.Location = New System.Drawing.Point(102, 47)
        Me.EN_MSG_ZAC.Name = "EN_MSG_ZAC"
        Me.EN_MSG_ZAC.Size = New System.Drawing.Size(143, 17)
        Me.EN_MSG_ZAC.TabIndex = 3
        Me.EN_MSG_ZAC.Text = Global.BEST_LIB.Funzioni.GetMess(166)
        Me.EN_MSG_ZAC.UseVisualStyleBackColor = True
        '
        'EN_VIRTUAL_KBD
        '
        Me.EN_VIRTUAL_KBD.AutoSize = True
        Me.EN_VIRTUAL_KBD.Location = New System.Drawing.Point(102, 70)
        Me.EN_VIRTUAL_KBD.Name = "EN_VIRTUAL_KBD"
        Me.EN_VIRTUAL_KBD.Size = New System.Drawing.Size(127, 17)
        Me.EN_VIRTUAL_KBD.TabIndex = 4
        Me.EN_VIRTUAL_KBD.Text = Global.BEST_LIB.Funzioni.GetMess(101)
        Me.EN_VIRTUAL_KBD.UseVisualStyleBackColor = True
        '
        'EN_REC_MSG
        '
        Me.EN_REC_MSG.AutoSize = True
        Me.EN_REC_MSG.Location = New System.Drawing.Point(102, 93)
        Me.EN_REC_MSG.Name = "EN_REC_MSG"
        Me.EN_REC_MSG.Size = New System.Drawing.Size(150, 17)
        Me.EN_REC_MSG.TabIndex = 5
        Me.EN_REC_MSG.Text = Global.BEST_LIB.Funzioni.GetMess(191)
        Me.EN_REC_MSG.UseVisualStyleBackColor = True
        '
        'SERIAL_ID
        '
        Me.SERIAL_ID.Location = New System.Drawing.Point(259, 12)
        Me.SERIAL_ID.MaxLength = 7
        Me.SERIAL_ID.Name = "SERIAL_ID"
        Me.SERIAL_ID.Size = New System.Drawing.Size(100, 20)
        Me.SERIAL_ID.TabIndex = 6
        '
        'ID_LAB
        '
        Me.ID_LAB.AutoSize = True
        Me.ID_LAB.Location = New System.Drawing.Point(232, 15)
        Me.ID_LAB.Name = "ID_LAB"
        Me.ID_LAB.Size = New System.Drawing.Size(21, 13)
        Me.ID_LAB.TabIndex = 7
        Me.ID_LAB.Text = "ID:"
        '
        'SWKEY_ASK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(371, 165)
        Me.Controls.Add(Me.ID_LAB)
        Me.Controls.Add(Me.SERIAL_ID)
        Me.Controls.Add(Me.EN_REC_MSG)
        Me.Controls.Add(Me.EN_VIRTUAL_KBD)
        Me.Controls.Add(Me.EN_MSG_ZAC)
        Me.Controls.Add(Me.OK_BUT)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SWKEY_ASK"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = Global.BEST_LIB.Funzioni.GetMess(329)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents OK_BUT As System.Windows.Forms.Button
    Friend WithEvents EN_MSG_ZAC As System.Windows.Forms.RadioButton
    Friend WithEvents EN_VIRTUAL_KBD As System.Windows.Forms.RadioButton
    Friend WithEvents EN_REC_MSG As System.Windows.Forms.RadioButton
    Friend WithEvents SERIAL_ID As System.Windows.Forms.TextBox
    Friend WithEvents ID_LAB As System.Windows.Forms.Label
End Class
