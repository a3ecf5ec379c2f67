<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KBD6_PAN
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Me.kmenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EliminaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NAME_FRONT_LAB = New System.Windows.Forms.Label()
        Me.BUS_FRONT_LAB = New System.Windows.Forms.Label()
        Me.FRONT_PIC = New System.Windows.Forms.PictureBox()
        Me.kmenu.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.FRONT_PIC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'kmenu
        '
        Me.kmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminaToolStripMenuItem})
        Me.kmenu.Name = "kmenu"
        Me.kmenu.Size = New System.Drawing.Size(114, 26)
        '
        'EliminaToolStripMenuItem
        '
        Me.EliminaToolStripMenuItem.Name = "EliminaToolStripMenuItem"
        Me.EliminaToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.EliminaToolStripMenuItem.Text = BEST_LIB.Funzioni.GetMess(109)
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2})
        Me.ContextMenuStrip1.Name = "kmenu"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(114, 26)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(113, 22)
        Me.ToolStripMenuItem2.Text = BEST_LIB.Funzioni.GetMess(109)
        '
        'NAME_FRONT_LAB
        '
        Me.NAME_FRONT_LAB.AutoSize = True
        Me.NAME_FRONT_LAB.BackColor = System.Drawing.Color.Transparent
        Me.NAME_FRONT_LAB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NAME_FRONT_LAB.ForeColor = System.Drawing.Color.LightCyan
        Me.NAME_FRONT_LAB.Location = New System.Drawing.Point(3, 150)
        Me.NAME_FRONT_LAB.Name = "NAME_FRONT_LAB"
        Me.NAME_FRONT_LAB.Size = New System.Drawing.Size(45, 16)
        Me.NAME_FRONT_LAB.TabIndex = 14
        Me.NAME_FRONT_LAB.Text = BEST_LIB.Funzioni.GetMess(154)
        Me.NAME_FRONT_LAB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BUS_FRONT_LAB
        '
        Me.BUS_FRONT_LAB.AutoSize = True
        Me.BUS_FRONT_LAB.BackColor = System.Drawing.Color.Transparent
        Me.BUS_FRONT_LAB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BUS_FRONT_LAB.ForeColor = System.Drawing.Color.LightCyan
        Me.BUS_FRONT_LAB.Location = New System.Drawing.Point(3, 3)
        Me.BUS_FRONT_LAB.Name = "BUS_FRONT_LAB"
        Me.BUS_FRONT_LAB.Size = New System.Drawing.Size(36, 16)
        Me.BUS_FRONT_LAB.TabIndex = 13
        Me.BUS_FRONT_LAB.Text = "BUS"
        Me.BUS_FRONT_LAB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FRONT_PIC
        '
        Me.FRONT_PIC.Image = My.Resources.Resources.KBD6_BK
        Me.FRONT_PIC.Location = New System.Drawing.Point(3, 22)
        Me.FRONT_PIC.Name = "FRONT_PIC"
        Me.FRONT_PIC.Size = New System.Drawing.Size(135, 125)
        Me.FRONT_PIC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.FRONT_PIC.TabIndex = 15
        Me.FRONT_PIC.TabStop = False
        '
        'KBD6_PAN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ContextMenuStrip = Me.kmenu
        Me.Controls.Add(Me.BUS_FRONT_LAB)
        Me.Controls.Add(Me.FRONT_PIC)
        Me.Controls.Add(Me.NAME_FRONT_LAB)
        Me.Name = "KBD6_PAN"
        Me.Size = New System.Drawing.Size(141, 169)
        Me.kmenu.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.FRONT_PIC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
