<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UNI_CFG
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.PWD_3 = New System.Windows.Forms.Label()
        Me.PWD_2 = New System.Windows.Forms.Label()
        Me.CHANGE_PASSW_3 = New System.Windows.Forms.Button()
        Me.CHANGE_PASSW_2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.OK_BUT)
        Me.GroupBox1.Controls.Add(Me.PWD_3)
        Me.GroupBox1.Controls.Add(Me.PWD_2)
        Me.GroupBox1.Controls.Add(Me.CHANGE_PASSW_3)
        Me.GroupBox1.Controls.Add(Me.CHANGE_PASSW_2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(259, 179)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = Global.BEST_LIB.Funzioni.GetMess(330)
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(89, 146)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(75, 23)
        Me.OK_BUT.TabIndex = 6
        Me.OK_BUT.Text = "Ok"
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'PWD_3
        '
        Me.PWD_3.AutoSize = True
        Me.PWD_3.Location = New System.Drawing.Point(119, 80)
        Me.PWD_3.Name = "PWD_3"
        Me.PWD_3.Size = New System.Drawing.Size(35, 13)
        Me.PWD_3.TabIndex = 5
        Me.PWD_3.Text = "pass3"
        '
        'PWD_2
        '
        Me.PWD_2.AutoSize = True
        Me.PWD_2.Location = New System.Drawing.Point(119, 41)
        Me.PWD_2.Name = "PWD_2"
        Me.PWD_2.Size = New System.Drawing.Size(35, 13)
        Me.PWD_2.TabIndex = 5
        Me.PWD_2.Text = "pass2"
        '
        'CHANGE_PASSW_3
        '
        Me.CHANGE_PASSW_3.Location = New System.Drawing.Point(185, 75)
        Me.CHANGE_PASSW_3.Name = "CHANGE_PASSW_3"
        Me.CHANGE_PASSW_3.Size = New System.Drawing.Size(56, 23)
        Me.CHANGE_PASSW_3.TabIndex = 4
        Me.CHANGE_PASSW_3.Text = Global.BEST_LIB.Funzioni.GetMess(331)
        Me.CHANGE_PASSW_3.UseVisualStyleBackColor = True
        '
        'CHANGE_PASSW_2
        '
        Me.CHANGE_PASSW_2.Location = New System.Drawing.Point(185, 38)
        Me.CHANGE_PASSW_2.Name = "CHANGE_PASSW_2"
        Me.CHANGE_PASSW_2.Size = New System.Drawing.Size(56, 23)
        Me.CHANGE_PASSW_2.TabIndex = 4
        Me.CHANGE_PASSW_2.Text = Global.BEST_LIB.Funzioni.GetMess(331)
        Me.CHANGE_PASSW_2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = Global.BEST_LIB.Funzioni.GetMess(220) + ":"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = Global.BEST_LIB.Funzioni.GetMess(221)
        '
        'UNI_CFG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 199)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "UNI_CFG"
        Me.Text = Global.BEST_LIB.Funzioni.GetMess(330)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OK_BUT As System.Windows.Forms.Button
    Friend WithEvents PWD_3 As System.Windows.Forms.Label
    Friend WithEvents PWD_2 As System.Windows.Forms.Label
    Friend WithEvents CHANGE_PASSW_3 As System.Windows.Forms.Button
    Friend WithEvents CHANGE_PASSW_2 As System.Windows.Forms.Button
End Class
