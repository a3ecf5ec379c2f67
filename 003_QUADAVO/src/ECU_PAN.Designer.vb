<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ECU_PAN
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SLOT_2 = New System.Windows.Forms.Panel()
        Me.mnuSLOT = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.slotMOD = New System.Windows.Forms.ToolStripMenuItem()
        Me.slotDEL = New System.Windows.Forms.ToolStripMenuItem()
        Me.slotZACA = New System.Windows.Forms.ToolStripMenuItem()
        Me.slotZACAB = New System.Windows.Forms.ToolStripMenuItem()
        Me.slotMML = New System.Windows.Forms.ToolStripMenuItem()
        Me.slotMIU = New System.Windows.Forms.ToolStripMenuItem()
        Me.SLOT_3 = New System.Windows.Forms.Panel()
        Me.SLOT_4 = New System.Windows.Forms.Panel()
        Me.SLOT_5 = New System.Windows.Forms.Panel()
        Me.SLOT_6 = New System.Windows.Forms.Panel()
        Me.SLOT_7 = New System.Windows.Forms.Panel()
        Me.SLOT_8 = New System.Windows.Forms.Panel()
        Me.SLOT_9 = New System.Windows.Forms.Panel()
        Me.ECU_DISP_LAB = New System.Windows.Forms.TreeView()
        Me.SLU_L = New System.Windows.Forms.PictureBox()
        Me.CFG_BUT = New System.Windows.Forms.Button()
        Me.DELETE_BUT = New System.Windows.Forms.Button()
        Me.SLU_R = New System.Windows.Forms.PictureBox()
        Me.MVL_7 = New System.Windows.Forms.Panel()
        Me.MVL_6 = New System.Windows.Forms.Panel()
        Me.MVL_5 = New System.Windows.Forms.Panel()
        Me.MVL_4 = New System.Windows.Forms.Panel()
        Me.MVL_3 = New System.Windows.Forms.Panel()
        Me.MVL_2 = New System.Windows.Forms.Panel()
        Me.MVL_8 = New System.Windows.Forms.Panel()
        Me.MVL_9 = New System.Windows.Forms.Panel()
        Me.mnuSLOT.SuspendLayout()
        CType(Me.SLU_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SLU_R, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SLOT_2
        '
        Me.SLOT_2.BackColor = System.Drawing.Color.Transparent
        Me.SLOT_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_2.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_2.Location = New System.Drawing.Point(45, 63)
        Me.SLOT_2.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_2.Name = "SLOT_2"
        Me.SLOT_2.Size = New System.Drawing.Size(55, 175)
        Me.SLOT_2.TabIndex = 9
        '
        'mnuSLOT
        '
        Me.mnuSLOT.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuSLOT.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.slotMOD, Me.slotDEL, Me.slotZACA, Me.slotZACAB, Me.slotMML, Me.slotMIU})
        Me.mnuSLOT.Name = "mnuSLOT"
        Me.mnuSLOT.Size = New System.Drawing.Size(176, 164)
        '
        'slotMOD
        '
        Me.slotMOD.Name = "slotMOD"
        Me.slotMOD.Size = New System.Drawing.Size(175, 22)
        '
        'slotDEL
        '
        Me.slotDEL.Name = "slotDEL"
        Me.slotDEL.Size = New System.Drawing.Size(175, 22)
        '
        'slotZACA
        '
        Me.slotZACA.Name = "slotZACA"
        Me.slotZACA.Size = New System.Drawing.Size(175, 22)
        '
        'slotZACAB
        '
        Me.slotZACAB.Name = "slotZACAB"
        Me.slotZACAB.Size = New System.Drawing.Size(175, 22)
        '
        'slotMML
        '
        Me.slotMML.Name = "slotMML"
        Me.slotMML.Size = New System.Drawing.Size(175, 22)
        '
        'slotMIU
        '
        Me.slotMIU.Name = "slotMIU"
        Me.slotMIU.Size = New System.Drawing.Size(175, 22)
        '
        'SLOT_3
        '
        Me.SLOT_3.BackColor = System.Drawing.Color.Black
        Me.SLOT_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_3.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_3.Location = New System.Drawing.Point(109, 63)
        Me.SLOT_3.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_3.Name = "SLOT_3"
        Me.SLOT_3.Size = New System.Drawing.Size(55, 175)
        Me.SLOT_3.TabIndex = 10
        '
        'SLOT_4
        '
        Me.SLOT_4.BackColor = System.Drawing.Color.Black
        Me.SLOT_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_4.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_4.Location = New System.Drawing.Point(173, 63)
        Me.SLOT_4.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_4.Name = "SLOT_4"
        Me.SLOT_4.Size = New System.Drawing.Size(55, 175)
        Me.SLOT_4.TabIndex = 11
        '
        'SLOT_5
        '
        Me.SLOT_5.BackColor = System.Drawing.Color.Black
        Me.SLOT_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_5.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_5.Location = New System.Drawing.Point(237, 63)
        Me.SLOT_5.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_5.Name = "SLOT_5"
        Me.SLOT_5.Size = New System.Drawing.Size(55, 175)
        Me.SLOT_5.TabIndex = 8
        '
        'SLOT_6
        '
        Me.SLOT_6.BackColor = System.Drawing.Color.Black
        Me.SLOT_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_6.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_6.Location = New System.Drawing.Point(301, 63)
        Me.SLOT_6.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_6.Name = "SLOT_6"
        Me.SLOT_6.Size = New System.Drawing.Size(55, 175)
        Me.SLOT_6.TabIndex = 12
        '
        'SLOT_7
        '
        Me.SLOT_7.BackColor = System.Drawing.Color.Black
        Me.SLOT_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_7.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_7.Location = New System.Drawing.Point(365, 63)
        Me.SLOT_7.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_7.Name = "SLOT_7"
        Me.SLOT_7.Size = New System.Drawing.Size(55, 175)
        Me.SLOT_7.TabIndex = 7
        '
        'SLOT_8
        '
        Me.SLOT_8.BackColor = System.Drawing.Color.Black
        Me.SLOT_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_8.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_8.Location = New System.Drawing.Point(429, 63)
        Me.SLOT_8.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_8.Name = "SLOT_8"
        Me.SLOT_8.Size = New System.Drawing.Size(55, 175)
        Me.SLOT_8.TabIndex = 14
        '
        'SLOT_9
        '
        Me.SLOT_9.BackColor = System.Drawing.Color.Black
        Me.SLOT_9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SLOT_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_9.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_9.Location = New System.Drawing.Point(493, 63)
        Me.SLOT_9.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_9.Name = "SLOT_9"
        Me.SLOT_9.Size = New System.Drawing.Size(55, 175)
        Me.SLOT_9.TabIndex = 15
        '
        'ECU_DISP_LAB
        '
        Me.ECU_DISP_LAB.BackColor = System.Drawing.Color.SlateGray
        Me.ECU_DISP_LAB.ForeColor = System.Drawing.Color.Snow
        Me.ECU_DISP_LAB.Location = New System.Drawing.Point(556, 63)
        Me.ECU_DISP_LAB.Margin = New System.Windows.Forms.Padding(4)
        Me.ECU_DISP_LAB.Name = "ECU_DISP_LAB"
        Me.ECU_DISP_LAB.Size = New System.Drawing.Size(221, 175)
        Me.ECU_DISP_LAB.TabIndex = 19
        '
        'SLU_L
        '
        Me.SLU_L.Image = My.Resources.Resources.SLU_L
        Me.SLU_L.Location = New System.Drawing.Point(0, -1)
        Me.SLU_L.Margin = New System.Windows.Forms.Padding(0)
        Me.SLU_L.Name = "SLU_L"
        Me.SLU_L.Size = New System.Drawing.Size(41, 188)
        Me.SLU_L.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SLU_L.TabIndex = 10
        Me.SLU_L.TabStop = False
        '
        'CFG_BUT
        '
        Me.CFG_BUT.BackgroundImage = My.Resources.Resources.btnCfg
        Me.CFG_BUT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CFG_BUT.Location = New System.Drawing.Point(787, 196)
        Me.CFG_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.CFG_BUT.Name = "CFG_BUT"
        Me.CFG_BUT.Size = New System.Drawing.Size(48, 42)
        Me.CFG_BUT.TabIndex = 20
        Me.CFG_BUT.UseVisualStyleBackColor = True
        '
        'DELETE_BUT
        '
        Me.DELETE_BUT.BackgroundImage = My.Resources.Resources.btnDel
        Me.DELETE_BUT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.DELETE_BUT.Location = New System.Drawing.Point(787, 7)
        Me.DELETE_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.DELETE_BUT.Name = "DELETE_BUT"
        Me.DELETE_BUT.Size = New System.Drawing.Size(48, 42)
        Me.DELETE_BUT.TabIndex = 20
        Me.DELETE_BUT.UseVisualStyleBackColor = True
        '
        'SLU_R
        '
        Me.SLU_R.Image = My.Resources.Resources.SLU_R
        Me.SLU_R.Location = New System.Drawing.Point(839, 0)
        Me.SLU_R.Margin = New System.Windows.Forms.Padding(0)
        Me.SLU_R.Name = "SLU_R"
        Me.SLU_R.Size = New System.Drawing.Size(41, 187)
        Me.SLU_R.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SLU_R.TabIndex = 9
        Me.SLU_R.TabStop = False
        '
        'MVL_7
        '
        Me.MVL_7.BackColor = System.Drawing.Color.Transparent
        Me.MVL_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MVL_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_7.ContextMenuStrip = Me.mnuSLOT
        Me.MVL_7.Location = New System.Drawing.Point(365, 15)
        Me.MVL_7.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_7.Name = "MVL_7"
        Me.MVL_7.Size = New System.Drawing.Size(55, 40)
        Me.MVL_7.TabIndex = 34
        Me.MVL_7.Visible = False
        '
        'MVL_6
        '
        Me.MVL_6.BackColor = System.Drawing.Color.Transparent
        Me.MVL_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MVL_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_6.ContextMenuStrip = Me.mnuSLOT
        Me.MVL_6.Location = New System.Drawing.Point(301, 15)
        Me.MVL_6.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_6.Name = "MVL_6"
        Me.MVL_6.Size = New System.Drawing.Size(55, 40)
        Me.MVL_6.TabIndex = 33
        Me.MVL_6.Visible = False
        '
        'MVL_5
        '
        Me.MVL_5.BackColor = System.Drawing.Color.Transparent
        Me.MVL_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MVL_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_5.ContextMenuStrip = Me.mnuSLOT
        Me.MVL_5.Location = New System.Drawing.Point(237, 15)
        Me.MVL_5.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_5.Name = "MVL_5"
        Me.MVL_5.Size = New System.Drawing.Size(55, 40)
        Me.MVL_5.TabIndex = 32
        Me.MVL_5.Visible = False
        '
        'MVL_4
        '
        Me.MVL_4.BackColor = System.Drawing.Color.Transparent
        Me.MVL_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MVL_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_4.ContextMenuStrip = Me.mnuSLOT
        Me.MVL_4.Location = New System.Drawing.Point(173, 15)
        Me.MVL_4.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_4.Name = "MVL_4"
        Me.MVL_4.Size = New System.Drawing.Size(55, 40)
        Me.MVL_4.TabIndex = 31
        Me.MVL_4.Visible = False
        '
        'MVL_3
        '
        Me.MVL_3.BackColor = System.Drawing.Color.Transparent
        Me.MVL_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MVL_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_3.ContextMenuStrip = Me.mnuSLOT
        Me.MVL_3.Location = New System.Drawing.Point(109, 15)
        Me.MVL_3.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_3.Name = "MVL_3"
        Me.MVL_3.Size = New System.Drawing.Size(55, 40)
        Me.MVL_3.TabIndex = 30
        Me.MVL_3.Visible = False
        '
        'MVL_2
        '
        Me.MVL_2.BackColor = System.Drawing.Color.Transparent
        Me.MVL_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MVL_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_2.ContextMenuStrip = Me.mnuSLOT
        Me.MVL_2.Location = New System.Drawing.Point(45, 15)
        Me.MVL_2.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_2.Name = "MVL_2"
        Me.MVL_2.Size = New System.Drawing.Size(55, 40)
        Me.MVL_2.TabIndex = 29
        Me.MVL_2.Visible = False
        '
        'MVL_8
        '
        Me.MVL_8.BackColor = System.Drawing.Color.Transparent
        Me.MVL_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MVL_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_8.ContextMenuStrip = Me.mnuSLOT
        Me.MVL_8.Location = New System.Drawing.Point(429, 15)
        Me.MVL_8.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_8.Name = "MVL_8"
        Me.MVL_8.Size = New System.Drawing.Size(55, 40)
        Me.MVL_8.TabIndex = 35
        Me.MVL_8.Visible = False
        '
        'MVL_9
        '
        Me.MVL_9.BackColor = System.Drawing.Color.Transparent
        Me.MVL_9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MVL_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_9.ContextMenuStrip = Me.mnuSLOT
        Me.MVL_9.Location = New System.Drawing.Point(493, 15)
        Me.MVL_9.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_9.Name = "MVL_9"
        Me.MVL_9.Size = New System.Drawing.Size(55, 40)
        Me.MVL_9.TabIndex = 36
        Me.MVL_9.Visible = False
        '
        'ECU_PAN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Controls.Add(Me.MVL_9)
        Me.Controls.Add(Me.MVL_8)
        Me.Controls.Add(Me.MVL_7)
        Me.Controls.Add(Me.MVL_6)
        Me.Controls.Add(Me.MVL_5)
        Me.Controls.Add(Me.MVL_4)
        Me.Controls.Add(Me.MVL_3)
        Me.Controls.Add(Me.MVL_2)
        Me.Controls.Add(Me.SLU_L)
        Me.Controls.Add(Me.ECU_DISP_LAB)
        Me.Controls.Add(Me.SLOT_2)
        Me.Controls.Add(Me.SLOT_7)
        Me.Controls.Add(Me.DELETE_BUT)
        Me.Controls.Add(Me.SLOT_3)
        Me.Controls.Add(Me.CFG_BUT)
        Me.Controls.Add(Me.SLU_R)
        Me.Controls.Add(Me.SLOT_8)
        Me.Controls.Add(Me.SLOT_4)
        Me.Controls.Add(Me.SLOT_5)
        Me.Controls.Add(Me.SLOT_6)
        Me.Controls.Add(Me.SLOT_9)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ECU_PAN"
        Me.Size = New System.Drawing.Size(880, 242)
        Me.mnuSLOT.ResumeLayout(False)
        CType(Me.SLU_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SLU_R, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SLOT_9 As System.Windows.Forms.Panel
    Friend WithEvents SLOT_8 As System.Windows.Forms.Panel
    Friend WithEvents SLOT_6 As System.Windows.Forms.Panel
    Friend WithEvents SLOT_4 As System.Windows.Forms.Panel
    Friend WithEvents SLOT_3 As System.Windows.Forms.Panel
    Friend WithEvents SLOT_2 As System.Windows.Forms.Panel
    Friend WithEvents SLOT_5 As System.Windows.Forms.Panel
    Friend WithEvents SLOT_7 As System.Windows.Forms.Panel
    Friend WithEvents SLU_R As System.Windows.Forms.PictureBox
    Friend WithEvents SLU_L As System.Windows.Forms.PictureBox
    Friend WithEvents ECU_DISP_LAB As System.Windows.Forms.TreeView
    Friend WithEvents mnuSLOT As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents slotMOD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents slotDEL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CFG_BUT As System.Windows.Forms.Button
    Friend WithEvents DELETE_BUT As System.Windows.Forms.Button
    Friend WithEvents slotZACA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents slotZACAB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents slotMML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MVL_7 As System.Windows.Forms.Panel
    Friend WithEvents MVL_6 As System.Windows.Forms.Panel
    Friend WithEvents MVL_5 As System.Windows.Forms.Panel
    Friend WithEvents MVL_4 As System.Windows.Forms.Panel
    Friend WithEvents MVL_3 As System.Windows.Forms.Panel
    Friend WithEvents MVL_2 As System.Windows.Forms.Panel
    Friend WithEvents MVL_8 As System.Windows.Forms.Panel
    Friend WithEvents MVL_9 As System.Windows.Forms.Panel
    Friend WithEvents slotMIU As System.Windows.Forms.ToolStripMenuItem

End Class
