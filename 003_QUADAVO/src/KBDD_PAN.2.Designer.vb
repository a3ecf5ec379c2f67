<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KBDD_PAN
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.NAME_FRONT_LAB = New System.Windows.Forms.Label()
        Me.BUS_FRONT_LAB = New System.Windows.Forms.Label()
        Me.kmenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EliminaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FRONT_PIC = New System.Windows.Forms.PictureBox()
        Me.kmenu.SuspendLayout()
        CType(Me.FRONT_PIC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NAME_FRONT_LAB
        '
        Me.NAME_FRONT_LAB.AutoSize = True
        Me.NAME_FRONT_LAB.BackColor = System.Drawing.Color.Transparent
        Me.NAME_FRONT_LAB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NAME_FRONT_LAB.ForeColor = System.Drawing.Color.LightCyan
        Me.NAME_FRONT_LAB.Location = New System.Drawing.Point(3, 165)
        Me.NAME_FRONT_LAB.Name = "NAME_FRONT_LAB"
        Me.NAME_FRONT_LAB.Size = New System.Drawing.Size(45, 16)
        Me.NAME_FRONT_LAB.TabIndex = 11
        Me.NAME_FRONT_LAB.Text = BEST_LIB.Funzioni.GetMess(154)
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
        Me.BUS_FRONT_LAB.TabIndex = 10
        Me.BUS_FRONT_LAB.Text = "BUS"
        '
        'kmenu
        '
        Me.kmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminaToolStripMenuItem})
        Me.kmenu.Name = "kmenu"
        Me.kmenu.Size = New System.Drawing.Size(153, 48)
        '
        'EliminaToolStripMenuItem
        '
        Me.EliminaToolStripMenuItem.Name = "EliminaToolStripMenuItem"
        Me.EliminaToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.EliminaToolStripMenuItem.Text = BEST_LIB.Funzioni.GetMess(109)
        '
        'FRONT_PIC
        '
        Me.FRONT_PIC.Image = My.Resources.Resources.KBD_BK
        Me.FRONT_PIC.Location = New System.Drawing.Point(3, 22)
        Me.FRONT_PIC.Name = "FRONT_PIC"
        Me.FRONT_PIC.Size = New System.Drawing.Size(201, 140)
        Me.FRONT_PIC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.FRONT_PIC.TabIndex = 12
        Me.FRONT_PIC.TabStop = False
        '
        'KBDD_PAN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ContextMenuStrip = Me.kmenu
        Me.Controls.Add(Me.BUS_FRONT_LAB)
        Me.Controls.Add(Me.FRONT_PIC)
        Me.Controls.Add(Me.NAME_FRONT_LAB)
        Me.Name = "KBDD_PAN"
        Me.Size = New System.Drawing.Size(207, 183)
        Me.kmenu.ResumeLayout(False)
        CType(Me.FRONT_PIC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
