<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ECUCFG_CTL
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
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SLOT_9_BUT = New System.Windows.Forms.Button()
        Me.mnuSLOT = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.slotMOD = New System.Windows.Forms.ToolStripMenuItem()
        Me.slotDEL = New System.Windows.Forms.ToolStripMenuItem()
        Me.slotZACA = New System.Windows.Forms.ToolStripMenuItem()
        Me.slotZACAB = New System.Windows.Forms.ToolStripMenuItem()
        Me.slotMML = New System.Windows.Forms.ToolStripMenuItem()
        Me.EN_SPARE = New System.Windows.Forms.CheckBox()
        Me.SLOT_6_BUT = New System.Windows.Forms.Button()
        Me.SLOT_8_BUT = New System.Windows.Forms.Button()
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.SLOT_2_BUT = New System.Windows.Forms.Button()
        Me.CANC_BUT = New System.Windows.Forms.Button()
        Me.SLOT_2 = New System.Windows.Forms.PictureBox()
        Me.SLOT_9 = New System.Windows.Forms.PictureBox()
        Me.SLOT_3 = New System.Windows.Forms.PictureBox()
        Me.SLOT_3_BUT = New System.Windows.Forms.Button()
        Me.SLOT_8 = New System.Windows.Forms.PictureBox()
        Me.SLOT_4 = New System.Windows.Forms.PictureBox()
        Me.SLOT_5 = New System.Windows.Forms.PictureBox()
        Me.SLOT_4_BUT = New System.Windows.Forms.Button()
        Me.SLOT_7 = New System.Windows.Forms.PictureBox()
        Me.SLOT_5_BUT = New System.Windows.Forms.Button()
        Me.SLOT_7_BUT = New System.Windows.Forms.Button()
        Me.SLOT_GRP = New System.Windows.Forms.GroupBox()
        Me.SLOT_6 = New System.Windows.Forms.PictureBox()
        Me.MVL_2 = New System.Windows.Forms.PictureBox()
        Me.MVL_3 = New System.Windows.Forms.PictureBox()
        Me.MVL_4 = New System.Windows.Forms.PictureBox()
        Me.MVL_5 = New System.Windows.Forms.PictureBox()
        Me.MVL_6 = New System.Windows.Forms.PictureBox()
        Me.MVL_7 = New System.Windows.Forms.PictureBox()
        Me.MVL_8 = New System.Windows.Forms.PictureBox()
        Me.MVL_9 = New System.Windows.Forms.PictureBox()
        Me.mnuSLOT.SuspendLayout()
        CType(Me.SLOT_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SLOT_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SLOT_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SLOT_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SLOT_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SLOT_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SLOT_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SLOT_GRP.SuspendLayout()
        CType(Me.SLOT_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MVL_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MVL_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MVL_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MVL_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MVL_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MVL_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MVL_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MVL_9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SLOT_9_BUT
        '
        Me.SLOT_9_BUT.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_9_BUT.Location = New System.Drawing.Point(1025, 453)
        Me.SLOT_9_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_9_BUT.Name = "SLOT_9_BUT"
        Me.SLOT_9_BUT.Size = New System.Drawing.Size(135, 31)
        Me.SLOT_9_BUT.TabIndex = 6
        Me.SLOT_9_BUT.Text = "Add/Remove"
        Me.SLOT_9_BUT.UseVisualStyleBackColor = True
        '
        'mnuSLOT
        '
        Me.mnuSLOT.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.slotMOD, Me.slotDEL, Me.slotZACA, Me.slotZACAB, Me.slotMML})
        Me.mnuSLOT.Name = "mnuSLOT"
        Me.mnuSLOT.Size = New System.Drawing.Size(130, 124)
        '
        'slotMOD
        '
        Me.slotMOD.Name = "slotMOD"
        Me.slotMOD.Size = New System.Drawing.Size(129, 24)
        '
        'slotDEL
        '
        Me.slotDEL.Name = "slotDEL"
        Me.slotDEL.Size = New System.Drawing.Size(129, 24)
        '
        'slotZACA
        '
        Me.slotZACA.Name = "slotZACA"
        Me.slotZACA.Size = New System.Drawing.Size(129, 24)
        Me.slotZACA.Text = "ZAC A"
        '
        'slotZACAB
        '
        Me.slotZACAB.Name = "slotZACAB"
        Me.slotZACAB.Size = New System.Drawing.Size(129, 24)
        Me.slotZACAB.Text = "ZAC AB"
        '
        'slotMML
        '
        Me.slotMML.Name = "slotMML"
        Me.slotMML.Size = New System.Drawing.Size(129, 24)
        Me.slotMML.Text = "MML"
        '
        'EN_SPARE
        '
        Me.EN_SPARE.AutoSize = True
        Me.EN_SPARE.Location = New System.Drawing.Point(491, 5)
        Me.EN_SPARE.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_SPARE.Name = "EN_SPARE"
        Me.EN_SPARE.Size = New System.Drawing.Size(173, 21)
        Me.EN_SPARE.TabIndex = 16
        Me.EN_SPARE.Text = "Enable Spare amplifier"
        Me.EN_SPARE.UseVisualStyleBackColor = True
        '
        'SLOT_6_BUT
        '
        Me.SLOT_6_BUT.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_6_BUT.Location = New System.Drawing.Point(589, 453)
        Me.SLOT_6_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_6_BUT.Name = "SLOT_6_BUT"
        Me.SLOT_6_BUT.Size = New System.Drawing.Size(135, 31)
        Me.SLOT_6_BUT.TabIndex = 7
        Me.SLOT_6_BUT.Text = "Add/Remove"
        Me.SLOT_6_BUT.UseVisualStyleBackColor = True
        '
        'SLOT_8_BUT
        '
        Me.SLOT_8_BUT.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_8_BUT.Location = New System.Drawing.Point(877, 453)
        Me.SLOT_8_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_8_BUT.Name = "SLOT_8_BUT"
        Me.SLOT_8_BUT.Size = New System.Drawing.Size(135, 31)
        Me.SLOT_8_BUT.TabIndex = 5
        Me.SLOT_8_BUT.Text = "Add/Remove"
        Me.SLOT_8_BUT.UseVisualStyleBackColor = True
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(474, 550)
        Me.OK_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(113, 31)
        Me.OK_BUT.TabIndex = 18
        Me.OK_BUT.Text = "OK"
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'SLOT_2_BUT
        '
        Me.SLOT_2_BUT.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_2_BUT.Location = New System.Drawing.Point(8, 453)
        Me.SLOT_2_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_2_BUT.Name = "SLOT_2_BUT"
        Me.SLOT_2_BUT.Size = New System.Drawing.Size(135, 31)
        Me.SLOT_2_BUT.TabIndex = 5
        Me.SLOT_2_BUT.Text = "Add/Remove"
        Me.SLOT_2_BUT.UseVisualStyleBackColor = True
        '
        'CANC_BUT
        '
        Me.CANC_BUT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CANC_BUT.Location = New System.Drawing.Point(595, 550)
        Me.CANC_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.CANC_BUT.Name = "CANC_BUT"
        Me.CANC_BUT.Size = New System.Drawing.Size(113, 31)
        Me.CANC_BUT.TabIndex = 19
        Me.CANC_BUT.Text = "Cancel"
        Me.CANC_BUT.UseVisualStyleBackColor = True
        '
        'SLOT_2
        '
        Me.SLOT_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_2.Image = My.Resources.Resources.SLOT_VUOTO
        Me.SLOT_2.Location = New System.Drawing.Point(8, 123)
        Me.SLOT_2.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_2.Name = "SLOT_2"
        Me.SLOT_2.Size = New System.Drawing.Size(133, 322)
        Me.SLOT_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SLOT_2.TabIndex = 1
        Me.SLOT_2.TabStop = False
        '
        'SLOT_9
        '
        Me.SLOT_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_9.Image = My.Resources.Resources.SLOT_VUOTO
        Me.SLOT_9.Location = New System.Drawing.Point(1025, 123)
        Me.SLOT_9.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_9.Name = "SLOT_9"
        Me.SLOT_9.Size = New System.Drawing.Size(133, 322)
        Me.SLOT_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SLOT_9.TabIndex = 2
        Me.SLOT_9.TabStop = False
        '
        'SLOT_3
        '
        Me.SLOT_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_3.Image = My.Resources.Resources.SLOT_VUOTO
        Me.SLOT_3.Location = New System.Drawing.Point(153, 123)
        Me.SLOT_3.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_3.Name = "SLOT_3"
        Me.SLOT_3.Size = New System.Drawing.Size(133, 322)
        Me.SLOT_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SLOT_3.TabIndex = 0
        Me.SLOT_3.TabStop = False
        '
        'SLOT_3_BUT
        '
        Me.SLOT_3_BUT.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_3_BUT.Location = New System.Drawing.Point(156, 453)
        Me.SLOT_3_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_3_BUT.Name = "SLOT_3_BUT"
        Me.SLOT_3_BUT.Size = New System.Drawing.Size(135, 31)
        Me.SLOT_3_BUT.TabIndex = 4
        Me.SLOT_3_BUT.Text = "Add/Remove"
        Me.SLOT_3_BUT.UseVisualStyleBackColor = True
        '
        'SLOT_8
        '
        Me.SLOT_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_8.Image = My.Resources.Resources.SLOT_VUOTO
        Me.SLOT_8.Location = New System.Drawing.Point(880, 123)
        Me.SLOT_8.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_8.Name = "SLOT_8"
        Me.SLOT_8.Size = New System.Drawing.Size(133, 322)
        Me.SLOT_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SLOT_8.TabIndex = 1
        Me.SLOT_8.TabStop = False
        '
        'SLOT_4
        '
        Me.SLOT_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_4.Image = My.Resources.Resources.SLOT_VUOTO
        Me.SLOT_4.Location = New System.Drawing.Point(299, 123)
        Me.SLOT_4.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_4.Name = "SLOT_4"
        Me.SLOT_4.Size = New System.Drawing.Size(133, 322)
        Me.SLOT_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SLOT_4.TabIndex = 1
        Me.SLOT_4.TabStop = False
        '
        'SLOT_5
        '
        Me.SLOT_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_5.Image = My.Resources.Resources.SLOT_VUOTO
        Me.SLOT_5.Location = New System.Drawing.Point(444, 123)
        Me.SLOT_5.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_5.Name = "SLOT_5"
        Me.SLOT_5.Size = New System.Drawing.Size(133, 322)
        Me.SLOT_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SLOT_5.TabIndex = 2
        Me.SLOT_5.TabStop = False
        '
        'SLOT_4_BUT
        '
        Me.SLOT_4_BUT.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_4_BUT.Location = New System.Drawing.Point(299, 453)
        Me.SLOT_4_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_4_BUT.Name = "SLOT_4_BUT"
        Me.SLOT_4_BUT.Size = New System.Drawing.Size(135, 31)
        Me.SLOT_4_BUT.TabIndex = 5
        Me.SLOT_4_BUT.Text = "Add/Remove"
        Me.SLOT_4_BUT.UseVisualStyleBackColor = True
        '
        'SLOT_7
        '
        Me.SLOT_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_7.Image = My.Resources.Resources.SLOT_VUOTO
        Me.SLOT_7.Location = New System.Drawing.Point(735, 123)
        Me.SLOT_7.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_7.Name = "SLOT_7"
        Me.SLOT_7.Size = New System.Drawing.Size(133, 322)
        Me.SLOT_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SLOT_7.TabIndex = 0
        Me.SLOT_7.TabStop = False
        '
        'SLOT_5_BUT
        '
        Me.SLOT_5_BUT.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_5_BUT.Location = New System.Drawing.Point(444, 453)
        Me.SLOT_5_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_5_BUT.Name = "SLOT_5_BUT"
        Me.SLOT_5_BUT.Size = New System.Drawing.Size(135, 31)
        Me.SLOT_5_BUT.TabIndex = 6
        Me.SLOT_5_BUT.Text = "Add/Remove"
        Me.SLOT_5_BUT.UseVisualStyleBackColor = True
        '
        'SLOT_7_BUT
        '
        Me.SLOT_7_BUT.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_7_BUT.Location = New System.Drawing.Point(735, 453)
        Me.SLOT_7_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_7_BUT.Name = "SLOT_7_BUT"
        Me.SLOT_7_BUT.Size = New System.Drawing.Size(135, 31)
        Me.SLOT_7_BUT.TabIndex = 4
        Me.SLOT_7_BUT.Text = "Add/Remove"
        Me.SLOT_7_BUT.UseVisualStyleBackColor = True
        '
        'SLOT_GRP
        '
        Me.SLOT_GRP.Controls.Add(Me.MVL_9)
        Me.SLOT_GRP.Controls.Add(Me.MVL_8)
        Me.SLOT_GRP.Controls.Add(Me.MVL_7)
        Me.SLOT_GRP.Controls.Add(Me.MVL_6)
        Me.SLOT_GRP.Controls.Add(Me.MVL_5)
        Me.SLOT_GRP.Controls.Add(Me.MVL_4)
        Me.SLOT_GRP.Controls.Add(Me.MVL_3)
        Me.SLOT_GRP.Controls.Add(Me.MVL_2)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_9_BUT)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_6_BUT)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_8_BUT)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_2)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_2_BUT)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_9)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_3)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_3_BUT)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_8)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_4)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_5)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_4_BUT)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_5_BUT)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_7)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_7_BUT)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_6)
        Me.SLOT_GRP.Location = New System.Drawing.Point(8, 34)
        Me.SLOT_GRP.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_GRP.Name = "SLOT_GRP"
        Me.SLOT_GRP.Padding = New System.Windows.Forms.Padding(4)
        Me.SLOT_GRP.Size = New System.Drawing.Size(1168, 497)
        Me.SLOT_GRP.TabIndex = 17
        Me.SLOT_GRP.TabStop = False
        Me.SLOT_GRP.Text = "SLOT"
        '
        'SLOT_6
        '
        Me.SLOT_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_6.Image = My.Resources.Resources.SLOT_VUOTO
        Me.SLOT_6.Location = New System.Drawing.Point(589, 123)
        Me.SLOT_6.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_6.Name = "SLOT_6"
        Me.SLOT_6.Size = New System.Drawing.Size(133, 322)
        Me.SLOT_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SLOT_6.TabIndex = 3
        Me.SLOT_6.TabStop = False
        '
        'MVL_2
        '
        Me.MVL_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_2.Image = My.Resources.Resources.SLOT_VUOTO
        Me.MVL_2.Location = New System.Drawing.Point(8, 23)
        Me.MVL_2.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_2.Name = "MVL_2"
        Me.MVL_2.Size = New System.Drawing.Size(133, 92)
        Me.MVL_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MVL_2.TabIndex = 13
        Me.MVL_2.TabStop = False
        Me.MVL_2.Visible = False
        '
        'MVL_3
        '
        Me.MVL_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_3.Image = My.Resources.Resources.SLOT_VUOTO
        Me.MVL_3.Location = New System.Drawing.Point(153, 23)
        Me.MVL_3.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_3.Name = "MVL_3"
        Me.MVL_3.Size = New System.Drawing.Size(133, 92)
        Me.MVL_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MVL_3.TabIndex = 14
        Me.MVL_3.TabStop = False
        Me.MVL_3.Visible = False
        '
        'MVL_4
        '
        Me.MVL_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_4.Image = My.Resources.Resources.SLOT_VUOTO
        Me.MVL_4.Location = New System.Drawing.Point(299, 23)
        Me.MVL_4.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_4.Name = "MVL_4"
        Me.MVL_4.Size = New System.Drawing.Size(133, 92)
        Me.MVL_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MVL_4.TabIndex = 15
        Me.MVL_4.TabStop = False
        Me.MVL_4.Visible = False
        '
        'MVL_5
        '
        Me.MVL_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_5.Image = My.Resources.Resources.SLOT_VUOTO
        Me.MVL_5.Location = New System.Drawing.Point(444, 23)
        Me.MVL_5.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_5.Name = "MVL_5"
        Me.MVL_5.Size = New System.Drawing.Size(133, 92)
        Me.MVL_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MVL_5.TabIndex = 16
        Me.MVL_5.TabStop = False
        Me.MVL_5.Visible = False
        '
        'MVL_6
        '
        Me.MVL_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_6.Image = My.Resources.Resources.SLOT_VUOTO
        Me.MVL_6.Location = New System.Drawing.Point(589, 23)
        Me.MVL_6.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_6.Name = "MVL_6"
        Me.MVL_6.Size = New System.Drawing.Size(133, 92)
        Me.MVL_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MVL_6.TabIndex = 17
        Me.MVL_6.TabStop = False
        Me.MVL_6.Visible = False
        '
        'MVL_7
        '
        Me.MVL_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_7.Image = My.Resources.Resources.SLOT_VUOTO
        Me.MVL_7.Location = New System.Drawing.Point(735, 23)
        Me.MVL_7.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_7.Name = "MVL_7"
        Me.MVL_7.Size = New System.Drawing.Size(133, 92)
        Me.MVL_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MVL_7.TabIndex = 18
        Me.MVL_7.TabStop = False
        Me.MVL_7.Visible = False
        '
        'MVL_8
        '
        Me.MVL_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_8.Image = My.Resources.Resources.SLOT_VUOTO
        Me.MVL_8.Location = New System.Drawing.Point(880, 23)
        Me.MVL_8.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_8.Name = "MVL_8"
        Me.MVL_8.Size = New System.Drawing.Size(133, 92)
        Me.MVL_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MVL_8.TabIndex = 19
        Me.MVL_8.TabStop = False
        Me.MVL_8.Visible = False
        '
        'MVL_9
        '
        Me.MVL_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_9.Image = My.Resources.Resources.SLOT_VUOTO
        Me.MVL_9.Location = New System.Drawing.Point(1025, 23)
        Me.MVL_9.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_9.Name = "MVL_9"
        Me.MVL_9.Size = New System.Drawing.Size(133, 92)
        Me.MVL_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MVL_9.TabIndex = 20
        Me.MVL_9.TabStop = False
        Me.MVL_9.Visible = False
        '
        'ECUCFG_CTL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.EN_SPARE)
        Me.Controls.Add(Me.OK_BUT)
        Me.Controls.Add(Me.CANC_BUT)
        Me.Controls.Add(Me.SLOT_GRP)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ECUCFG_CTL"
        Me.Size = New System.Drawing.Size(1187, 599)
        Me.mnuSLOT.ResumeLayout(False)
        CType(Me.SLOT_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SLOT_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SLOT_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SLOT_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SLOT_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SLOT_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SLOT_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SLOT_GRP.ResumeLayout(False)
        CType(Me.SLOT_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MVL_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MVL_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MVL_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MVL_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MVL_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MVL_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MVL_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MVL_9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SLOT_9_BUT As System.Windows.Forms.Button
    Friend WithEvents mnuSLOT As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents slotMOD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents slotDEL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EN_SPARE As System.Windows.Forms.CheckBox
    Friend WithEvents SLOT_6_BUT As System.Windows.Forms.Button
    Friend WithEvents SLOT_8_BUT As System.Windows.Forms.Button
    Friend WithEvents OK_BUT As System.Windows.Forms.Button
    Friend WithEvents SLOT_2_BUT As System.Windows.Forms.Button
    Friend WithEvents CANC_BUT As System.Windows.Forms.Button
    Friend WithEvents SLOT_2 As System.Windows.Forms.PictureBox
    Friend WithEvents SLOT_9 As System.Windows.Forms.PictureBox
    Friend WithEvents SLOT_3 As System.Windows.Forms.PictureBox
    Friend WithEvents SLOT_3_BUT As System.Windows.Forms.Button
    Friend WithEvents SLOT_8 As System.Windows.Forms.PictureBox
    Friend WithEvents SLOT_4 As System.Windows.Forms.PictureBox
    Friend WithEvents SLOT_5 As System.Windows.Forms.PictureBox
    Friend WithEvents SLOT_4_BUT As System.Windows.Forms.Button
    Friend WithEvents SLOT_7 As System.Windows.Forms.PictureBox
    Friend WithEvents SLOT_5_BUT As System.Windows.Forms.Button
    Friend WithEvents SLOT_7_BUT As System.Windows.Forms.Button
    Friend WithEvents SLOT_GRP As System.Windows.Forms.GroupBox
    Friend WithEvents SLOT_6 As System.Windows.Forms.PictureBox
    Friend WithEvents slotZACA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents slotZACAB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents slotMML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MVL_9 As System.Windows.Forms.PictureBox
    Friend WithEvents MVL_8 As System.Windows.Forms.PictureBox
    Friend WithEvents MVL_7 As System.Windows.Forms.PictureBox
    Friend WithEvents MVL_6 As System.Windows.Forms.PictureBox
    Friend WithEvents MVL_5 As System.Windows.Forms.PictureBox
    Friend WithEvents MVL_4 As System.Windows.Forms.PictureBox
    Friend WithEvents MVL_3 As System.Windows.Forms.PictureBox
    Friend WithEvents MVL_2 As System.Windows.Forms.PictureBox

End Class
