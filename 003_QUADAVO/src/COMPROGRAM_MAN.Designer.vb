<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class COMPROGRAM_MAN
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
        Me.progrSTATBAR = New System.Windows.Forms.ProgressBar()
        Me.progrStatLab = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'progrSTATBAR
        '
        Me.progrSTATBAR.Location = New System.Drawing.Point(12, 109)
        Me.progrSTATBAR.Name = "progrSTATBAR"
        Me.progrSTATBAR.Size = New System.Drawing.Size(409, 23)
        Me.progrSTATBAR.TabIndex = 0
        '
        'progrStatLab
        '
        Me.progrStatLab.Location = New System.Drawing.Point(13, 25)
        Me.progrStatLab.Multiline = True
        Me.progrStatLab.Name = "progrStatLab"
        Me.progrStatLab.ReadOnly = True
        Me.progrStatLab.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.progrStatLab.Size = New System.Drawing.Size(408, 78)
        Me.progrStatLab.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(139, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 13)
        Me.Label1.TabIndex = 4
        '
        'COMPROGRAM_MAN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(433, 137)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.progrStatLab)
        Me.Controls.Add(Me.progrSTATBAR)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "COMPROGRAM_MAN"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents progrSTATBAR As System.Windows.Forms.ProgressBar
    Friend WithEvents progrStatLab As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
