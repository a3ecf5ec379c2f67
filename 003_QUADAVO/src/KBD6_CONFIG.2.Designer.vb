<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KBD6_CONFIG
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.kMNU = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.kmnuCOPIADA = New System.Windows.Forms.ToolStripMenuItem()
        Me.kmnuT1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.kmnuT2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.kmnuT3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.kmnuT4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.kmnuT5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.kmnuT6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.kMNUALL = New System.Windows.Forms.ToolStripMenuItem()
        Me.kmnuSETALL = New System.Windows.Forms.ToolStripMenuItem()
        Me.kmnuDelAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.kmnuDelKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.kMNU.SuspendLayout()
        Me.SuspendLayout()
        '
        'kMNU
        '
        Me.kMNU.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.kmnuCOPIADA, Me.kMNUALL, Me.kmnuDelKey})
        Me.kMNU.Name = "kMNU"
        Me.kMNU.Size = New System.Drawing.Size(70, 70)
        '
        'kmnuCOPIADA
        '
        Me.kmnuCOPIADA.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.kmnuT1, Me.kmnuT2, Me.kmnuT3, Me.kmnuT4, Me.kmnuT5, Me.kmnuT6})
        Me.kmnuCOPIADA.Name = "kmnuCOPIADA"
        Me.kmnuCOPIADA.Size = New System.Drawing.Size(69, 22)
        '
        'kmnuT1
        '
        Me.kmnuT1.Enabled = False
        Me.kmnuT1.Name = "kmnuT1"
        Me.kmnuT1.Size = New System.Drawing.Size(90, 24)
        Me.kmnuT1.Text = " 1"
        Me.kmnuT1.Visible = False
        '
        'kmnuT2
        '
        Me.kmnuT2.Enabled = False
        Me.kmnuT2.Name = "kmnuT2"
        Me.kmnuT2.Size = New System.Drawing.Size(90, 24)
        Me.kmnuT2.Text = " 2"
        Me.kmnuT2.Visible = False
        '
        'kmnuT3
        '
        Me.kmnuT3.Enabled = False
        Me.kmnuT3.Name = "kmnuT3"
        Me.kmnuT3.Size = New System.Drawing.Size(90, 24)
        Me.kmnuT3.Text = " 3"
        Me.kmnuT3.Visible = False
        '
        'kmnuT4
        '
        Me.kmnuT4.Enabled = False
        Me.kmnuT4.Name = "kmnuT4"
        Me.kmnuT4.Size = New System.Drawing.Size(90, 24)
        Me.kmnuT4.Text = " 4"
        Me.kmnuT4.Visible = False
        '
        'kmnuT5
        '
        Me.kmnuT5.Enabled = False
        Me.kmnuT5.Name = "kmnuT5"
        Me.kmnuT5.Size = New System.Drawing.Size(90, 24)
        Me.kmnuT5.Text = " 5"
        Me.kmnuT5.Visible = False
        '
        'kmnuT6
        '
        Me.kmnuT6.Enabled = False
        Me.kmnuT6.Name = "kmnuT6"
        Me.kmnuT6.Size = New System.Drawing.Size(90, 24)
        Me.kmnuT6.Text = " 6"
        Me.kmnuT6.Visible = False
        '
        'kMNUALL
        '
        Me.kMNUALL.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.kmnuSETALL, Me.kmnuDelAll})
        Me.kMNUALL.Name = "kMNUALL"
        Me.kMNUALL.Size = New System.Drawing.Size(69, 22)
        '
        'kmnuSETALL
        '
        Me.kmnuSETALL.Name = "kmnuSETALL"
        Me.kmnuSETALL.Size = New System.Drawing.Size(69, 22)
        '
        'kmnuDelAll
        '
        Me.kmnuDelAll.Name = "kmnuDelAll"
        Me.kmnuDelAll.Size = New System.Drawing.Size(69, 22)
        '
        'kmnuDelKey
        '
        Me.kmnuDelKey.Name = "kmnuDelKey"
        Me.kmnuDelKey.Size = New System.Drawing.Size(69, 22)
        '
        'KBD6_CONFIG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(732, 688)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "KBD6_CONFIG"
        Me.kMNU.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
