<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class REPO_SYNC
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
        Me.SYNC_BAR = New System.Windows.Forms.ProgressBar()
        Me.SYNC_LAB = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'SYNC_BAR
        '
        Me.SYNC_BAR.Location = New System.Drawing.Point(12, 38)
        Me.SYNC_BAR.Margin = New System.Windows.Forms.Padding(4)
        Me.SYNC_BAR.Name = "SYNC_BAR"
        Me.SYNC_BAR.Size = New System.Drawing.Size(376, 24)
        Me.SYNC_BAR.TabIndex = 0
        '
        'SYNC_LAB
        '
        Me.SYNC_LAB.AutoSize = True
        Me.SYNC_LAB.ForeColor = System.Drawing.Color.White
        Me.SYNC_LAB.Location = New System.Drawing.Point(12, 12)
        Me.SYNC_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SYNC_LAB.Name = "SYNC_LAB"
        Me.SYNC_LAB.Size = New System.Drawing.Size(0, 17)
        Me.SYNC_LAB.TabIndex = 1
        '
        'REPO_SYNC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(400, 76)
        Me.ControlBox = False
        Me.Controls.Add(Me.SYNC_LAB)
        Me.Controls.Add(Me.SYNC_BAR)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "REPO_SYNC"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SYNC_BAR As System.Windows.Forms.ProgressBar
    Friend WithEvents SYNC_LAB As System.Windows.Forms.Label
End Class
