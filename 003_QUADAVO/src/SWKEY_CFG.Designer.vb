<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SWKEY_CFG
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UNL_BUT = New System.Windows.Forms.Button()
        Me.PWD_0 = New System.Windows.Forms.TextBox()
        Me.PWD_1 = New System.Windows.Forms.TextBox()
        Me.PWD_2 = New System.Windows.Forms.TextBox()
        Me.PWD_3 = New System.Windows.Forms.TextBox()
        Me.minus = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = Global.BEST_LIB.Funzioni.GetMess(12) + ":"
        '
        'UNL_BUT
        '
        Me.UNL_BUT.Location = New System.Drawing.Point(119, 76)
        Me.UNL_BUT.Name = "UNL_BUT"
        Me.UNL_BUT.Size = New System.Drawing.Size(75, 23)
        Me.UNL_BUT.TabIndex = 1
        Me.UNL_BUT.Text = Global.BEST_LIB.Funzioni.GetMess(14)
        Me.UNL_BUT.UseVisualStyleBackColor = True
        '
        'PWD_0
        '
        Me.PWD_0.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.PWD_0.Location = New System.Drawing.Point(13, 45)
        Me.PWD_0.MaxLength = 5
        Me.PWD_0.Name = "PWD_0"
        Me.PWD_0.Size = New System.Drawing.Size(56, 20)
        Me.PWD_0.TabIndex = 0
        '
        'PWD_1
        '
        Me.PWD_1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.PWD_1.Location = New System.Drawing.Point(88, 45)
        Me.PWD_1.MaxLength = 5
        Me.PWD_1.Name = "PWD_1"
        Me.PWD_1.Size = New System.Drawing.Size(56, 20)
        Me.PWD_1.TabIndex = 1
        '
        'PWD_2
        '
        Me.PWD_2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.PWD_2.Location = New System.Drawing.Point(165, 45)
        Me.PWD_2.MaxLength = 5
        Me.PWD_2.Name = "PWD_2"
        Me.PWD_2.Size = New System.Drawing.Size(56, 20)
        Me.PWD_2.TabIndex = 2
        '
        'PWD_3
        '
        Me.PWD_3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.PWD_3.Location = New System.Drawing.Point(240, 45)
        Me.PWD_3.MaxLength = 5
        Me.PWD_3.Name = "PWD_3"
        Me.PWD_3.Size = New System.Drawing.Size(56, 20)
        Me.PWD_3.TabIndex = 3
        '
        'minus
        '
        Me.minus.AutoSize = True
        Me.minus.Location = New System.Drawing.Point(72, 48)
        Me.minus.Name = "minus"
        Me.minus.Size = New System.Drawing.Size(10, 13)
        Me.minus.TabIndex = 3
        Me.minus.Text = "-"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(149, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(10, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "-"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(227, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "-"
        '
        'SWKEY_CFG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(307, 108)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.minus)
        Me.Controls.Add(Me.PWD_3)
        Me.Controls.Add(Me.PWD_1)
        Me.Controls.Add(Me.PWD_2)
        Me.Controls.Add(Me.PWD_0)
        Me.Controls.Add(Me.UNL_BUT)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SWKEY_CFG"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Global.BEST_LIB.Funzioni.GetMess(15)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UNL_BUT As System.Windows.Forms.Button
    Friend WithEvents PWD_0 As System.Windows.Forms.TextBox
    Friend WithEvents PWD_1 As System.Windows.Forms.TextBox
    Friend WithEvents PWD_2 As System.Windows.Forms.TextBox
    Friend WithEvents PWD_3 As System.Windows.Forms.TextBox
    Friend WithEvents minus As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
