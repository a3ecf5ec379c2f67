Imports BEST_LIB

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SD_MAN
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CREATE_BUT = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DRV_COMBO = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CREATE_BUT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DRV_COMBO)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(259, 122)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "SD Card"
        '
        'CREATE_BUT
        '
        Me.CREATE_BUT.Enabled = False
        Me.CREATE_BUT.Location = New System.Drawing.Point(90, 88)
        Me.CREATE_BUT.Name = "CREATE_BUT"
        Me.CREATE_BUT.Size = New System.Drawing.Size(75, 23)
        Me.CREATE_BUT.TabIndex = 3
        Me.CREATE_BUT.Text = Funzioni.GetMess(305)
        Me.CREATE_BUT.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Drive SD:"
        '
        'DRV_COMBO
        '
        Me.DRV_COMBO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DRV_COMBO.FormattingEnabled = True
        Me.DRV_COMBO.Location = New System.Drawing.Point(132, 32)
        Me.DRV_COMBO.Name = "DRV_COMBO"
        Me.DRV_COMBO.Size = New System.Drawing.Size(121, 21)
        Me.DRV_COMBO.TabIndex = 1
        '
        'SD_MAN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 142)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "SD_MAN"
        Me.Text = "SD_MAN"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DRV_COMBO As System.Windows.Forms.ComboBox
    Friend WithEvents CREATE_BUT As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
