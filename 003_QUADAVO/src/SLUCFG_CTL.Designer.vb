<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SLUCFG_CTL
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
        Me.mnuSLOT = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.slotMOD = New System.Windows.Forms.ToolStripMenuItem()
        Me.slotDEL = New System.Windows.Forms.ToolStripMenuItem()
        Me.slotZACA = New System.Windows.Forms.ToolStripMenuItem()
        Me.slotZACAB = New System.Windows.Forms.ToolStripMenuItem()
        Me.slotMML = New System.Windows.Forms.ToolStripMenuItem()
        Me.SLOT_GRP = New System.Windows.Forms.GroupBox()
        Me.SLOT_2 = New System.Windows.Forms.PictureBox()
        Me.MVL_2 = New System.Windows.Forms.PictureBox()
        Me.SLOT_2_BUT = New System.Windows.Forms.Button()
        Me.SLOT_3 = New System.Windows.Forms.PictureBox()
        Me.MVL_3 = New System.Windows.Forms.PictureBox()
        Me.SLOT_3_BUT = New System.Windows.Forms.Button()
        Me.SLOT_4 = New System.Windows.Forms.PictureBox()
        Me.MVL_4 = New System.Windows.Forms.PictureBox()
        Me.SLOT_4_BUT = New System.Windows.Forms.Button()
        Me.SLOT_5 = New System.Windows.Forms.PictureBox()
        Me.MVL_5 = New System.Windows.Forms.PictureBox()
        Me.SLOT_5_BUT = New System.Windows.Forms.Button()
        Me.SLOT_6 = New System.Windows.Forms.PictureBox()
        Me.MVL_6 = New System.Windows.Forms.PictureBox()
        Me.SLOT_6_BUT = New System.Windows.Forms.Button()
        Me.SLOT_7 = New System.Windows.Forms.PictureBox()
        Me.MVL_7 = New System.Windows.Forms.PictureBox()
        Me.SLOT_7_BUT = New System.Windows.Forms.Button()
        Me.GRP_INFO = New System.Windows.Forms.GroupBox()
        Me.SLU_NAME_LAB = New System.Windows.Forms.Label()
        Me.SLU_NAME = New System.Windows.Forms.TextBox()
        Me.SLU_BUS_LAB = New System.Windows.Forms.Label()
        Me.SLU_BUS = New System.Windows.Forms.TextBox()
        Me.EN_SPARE = New System.Windows.Forms.CheckBox()
        Me.EN_SHARE = New System.Windows.Forms.CheckBox()
        Me.TERM_LAB = New System.Windows.Forms.Label()
        Me.TERM_MODE = New System.Windows.Forms.NumericUpDown()
        Me.CVER_LAB = New System.Windows.Forms.Label()
        Me.C_VER = New System.Windows.Forms.NumericUpDown()
        Me.LOOP_LAB = New System.Windows.Forms.Label()
        Me.LOOP_ID = New System.Windows.Forms.NumericUpDown()
        Me.MMSG_BUT = New System.Windows.Forms.Button()
        Me.GRP_AUDIO = New System.Windows.Forms.GroupBox()
        Me.EN_KBD = New System.Windows.Forms.CheckBox()
        Me.EQ_KBD_BUT = New System.Windows.Forms.Button()
        Me.EN_AUX = New System.Windows.Forms.CheckBox()
        Me.EQ_AUX_BUT = New System.Windows.Forms.Button()
        Me.EN_AUX2 = New System.Windows.Forms.CheckBox()
        Me.EQ_AUX2_BUT = New System.Windows.Forms.Button()
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.CANC_BUT = New System.Windows.Forms.Button()
        Me.PAN_GPI = New QUADAVO.GPI_PAN()
        Me.mnuSLOT.SuspendLayout()
        Me.SLOT_GRP.SuspendLayout()
        CType(Me.SLOT_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MVL_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SLOT_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MVL_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SLOT_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MVL_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SLOT_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MVL_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SLOT_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MVL_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SLOT_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MVL_7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GRP_INFO.SuspendLayout()
        CType(Me.TERM_MODE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C_VER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LOOP_ID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GRP_AUDIO.SuspendLayout()
        Me.SuspendLayout()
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
        'SLOT_GRP
        '
        Me.SLOT_GRP.Controls.Add(Me.MVL_7)
        Me.SLOT_GRP.Controls.Add(Me.MVL_6)
        Me.SLOT_GRP.Controls.Add(Me.MVL_5)
        Me.SLOT_GRP.Controls.Add(Me.MVL_4)
        Me.SLOT_GRP.Controls.Add(Me.MVL_3)
        Me.SLOT_GRP.Controls.Add(Me.MVL_2)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_2)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_2_BUT)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_3)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_3_BUT)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_4)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_4_BUT)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_5)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_5_BUT)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_6)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_6_BUT)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_7)
        Me.SLOT_GRP.Controls.Add(Me.SLOT_7_BUT)
        Me.SLOT_GRP.Location = New System.Drawing.Point(8, 4)
        Me.SLOT_GRP.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_GRP.Name = "SLOT_GRP"
        Me.SLOT_GRP.Padding = New System.Windows.Forms.Padding(4)
        Me.SLOT_GRP.Size = New System.Drawing.Size(740, 430)
        Me.SLOT_GRP.TabIndex = 0
        Me.SLOT_GRP.TabStop = False
        Me.SLOT_GRP.Text = "SLOT"
        '
        'MVL_2
        '
        Me.MVL_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_2.Image = My.Resources.Resources.SLOT_VUOTO
        Me.MVL_2.Location = New System.Drawing.Point(8, 23)
        Me.MVL_2.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_2.Name = "MVL_2"
        Me.MVL_2.Size = New System.Drawing.Size(112, 76)
        Me.MVL_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MVL_2.TabIndex = 12
        Me.MVL_2.TabStop = False
        Me.MVL_2.Visible = False
        '
        'SLOT_2
        '
        Me.SLOT_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_2.Image = My.Resources.Resources.SLOT_VUOTO
        Me.SLOT_2.Location = New System.Drawing.Point(8, 107)
        Me.SLOT_2.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_2.Name = "SLOT_2"
        Me.SLOT_2.Size = New System.Drawing.Size(112, 272)
        Me.SLOT_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SLOT_2.TabIndex = 22
        Me.SLOT_2.TabStop = False
        '
        'SLOT_2_BUT
        '
        Me.SLOT_2_BUT.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_2_BUT.Location = New System.Drawing.Point(8, 388)
        Me.SLOT_2_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_2_BUT.Name = "SLOT_2_BUT"
        Me.SLOT_2_BUT.Size = New System.Drawing.Size(112, 31)
        Me.SLOT_2_BUT.TabIndex = 0
        Me.SLOT_2_BUT.Text = "Add/Remove"
        Me.SLOT_2_BUT.UseVisualStyleBackColor = True
        '
        'MVL_3
        '
        Me.MVL_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_3.Image = My.Resources.Resources.SLOT_VUOTO
        Me.MVL_3.Location = New System.Drawing.Point(130, 23)
        Me.MVL_3.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_3.Name = "MVL_3"
        Me.MVL_3.Size = New System.Drawing.Size(112, 76)
        Me.MVL_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MVL_3.TabIndex = 13
        Me.MVL_3.TabStop = False
        Me.MVL_3.Visible = False
        '
        'SLOT_3
        '
        Me.SLOT_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_3.Image = My.Resources.Resources.SLOT_VUOTO
        Me.SLOT_3.Location = New System.Drawing.Point(130, 107)
        Me.SLOT_3.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_3.Name = "SLOT_3"
        Me.SLOT_3.Size = New System.Drawing.Size(112, 272)
        Me.SLOT_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SLOT_3.TabIndex = 23
        Me.SLOT_3.TabStop = False
        '
        'SLOT_3_BUT
        '
        Me.SLOT_3_BUT.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_3_BUT.Location = New System.Drawing.Point(130, 388)
        Me.SLOT_3_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_3_BUT.Name = "SLOT_3_BUT"
        Me.SLOT_3_BUT.Size = New System.Drawing.Size(112, 31)
        Me.SLOT_3_BUT.TabIndex = 1
        Me.SLOT_3_BUT.Text = "Add/Remove"
        Me.SLOT_3_BUT.UseVisualStyleBackColor = True
        '
        'MVL_4
        '
        Me.MVL_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_4.Image = My.Resources.Resources.SLOT_VUOTO
        Me.MVL_4.Location = New System.Drawing.Point(252, 23)
        Me.MVL_4.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_4.Name = "MVL_4"
        Me.MVL_4.Size = New System.Drawing.Size(112, 76)
        Me.MVL_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MVL_4.TabIndex = 14
        Me.MVL_4.TabStop = False
        Me.MVL_4.Visible = False
        '
        'SLOT_4
        '
        Me.SLOT_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_4.Image = My.Resources.Resources.SLOT_VUOTO
        Me.SLOT_4.Location = New System.Drawing.Point(252, 107)
        Me.SLOT_4.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_4.Name = "SLOT_4"
        Me.SLOT_4.Size = New System.Drawing.Size(112, 272)
        Me.SLOT_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SLOT_4.TabIndex = 24
        Me.SLOT_4.TabStop = False
        '
        'SLOT_4_BUT
        '
        Me.SLOT_4_BUT.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_4_BUT.Location = New System.Drawing.Point(252, 388)
        Me.SLOT_4_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_4_BUT.Name = "SLOT_4_BUT"
        Me.SLOT_4_BUT.Size = New System.Drawing.Size(112, 31)
        Me.SLOT_4_BUT.TabIndex = 2
        Me.SLOT_4_BUT.Text = "Add/Remove"
        Me.SLOT_4_BUT.UseVisualStyleBackColor = True
        '
        'MVL_5
        '
        Me.MVL_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_5.Image = My.Resources.Resources.SLOT_VUOTO
        Me.MVL_5.Location = New System.Drawing.Point(374, 23)
        Me.MVL_5.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_5.Name = "MVL_5"
        Me.MVL_5.Size = New System.Drawing.Size(112, 76)
        Me.MVL_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MVL_5.TabIndex = 15
        Me.MVL_5.TabStop = False
        Me.MVL_5.Visible = False
        '
        'SLOT_5
        '
        Me.SLOT_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_5.Image = My.Resources.Resources.SLOT_VUOTO
        Me.SLOT_5.Location = New System.Drawing.Point(374, 107)
        Me.SLOT_5.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_5.Name = "SLOT_5"
        Me.SLOT_5.Size = New System.Drawing.Size(112, 272)
        Me.SLOT_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SLOT_5.TabIndex = 25
        Me.SLOT_5.TabStop = False
        '
        'SLOT_5_BUT
        '
        Me.SLOT_5_BUT.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_5_BUT.Location = New System.Drawing.Point(374, 388)
        Me.SLOT_5_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_5_BUT.Name = "SLOT_5_BUT"
        Me.SLOT_5_BUT.Size = New System.Drawing.Size(112, 31)
        Me.SLOT_5_BUT.TabIndex = 3
        Me.SLOT_5_BUT.Text = "Add/Remove"
        Me.SLOT_5_BUT.UseVisualStyleBackColor = True
        '
        'MVL_6
        '
        Me.MVL_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_6.Image = My.Resources.Resources.SLOT_VUOTO
        Me.MVL_6.Location = New System.Drawing.Point(496, 23)
        Me.MVL_6.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_6.Name = "MVL_6"
        Me.MVL_6.Size = New System.Drawing.Size(112, 76)
        Me.MVL_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MVL_6.TabIndex = 16
        Me.MVL_6.TabStop = False
        Me.MVL_6.Visible = False
        '
        'SLOT_6
        '
        Me.SLOT_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_6.Image = My.Resources.Resources.SLOT_VUOTO
        Me.SLOT_6.Location = New System.Drawing.Point(496, 107)
        Me.SLOT_6.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_6.Name = "SLOT_6"
        Me.SLOT_6.Size = New System.Drawing.Size(112, 272)
        Me.SLOT_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SLOT_6.TabIndex = 26
        Me.SLOT_6.TabStop = False
        '
        'SLOT_6_BUT
        '
        Me.SLOT_6_BUT.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_6_BUT.Location = New System.Drawing.Point(496, 388)
        Me.SLOT_6_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_6_BUT.Name = "SLOT_6_BUT"
        Me.SLOT_6_BUT.Size = New System.Drawing.Size(112, 31)
        Me.SLOT_6_BUT.TabIndex = 4
        Me.SLOT_6_BUT.Text = "Add/Remove"
        Me.SLOT_6_BUT.UseVisualStyleBackColor = True
        '
        'MVL_7
        '
        Me.MVL_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MVL_7.Image = My.Resources.Resources.SLOT_VUOTO
        Me.MVL_7.Location = New System.Drawing.Point(618, 23)
        Me.MVL_7.Margin = New System.Windows.Forms.Padding(4)
        Me.MVL_7.Name = "MVL_7"
        Me.MVL_7.Size = New System.Drawing.Size(112, 76)
        Me.MVL_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MVL_7.TabIndex = 17
        Me.MVL_7.TabStop = False
        Me.MVL_7.Visible = False
        '
        'SLOT_7
        '
        Me.SLOT_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SLOT_7.Image = My.Resources.Resources.SLOT_VUOTO
        Me.SLOT_7.Location = New System.Drawing.Point(618, 107)
        Me.SLOT_7.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_7.Name = "SLOT_7"
        Me.SLOT_7.Size = New System.Drawing.Size(112, 272)
        Me.SLOT_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SLOT_7.TabIndex = 27
        Me.SLOT_7.TabStop = False
        '
        'SLOT_7_BUT
        '
        Me.SLOT_7_BUT.ContextMenuStrip = Me.mnuSLOT
        Me.SLOT_7_BUT.Location = New System.Drawing.Point(618, 388)
        Me.SLOT_7_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.SLOT_7_BUT.Name = "SLOT_7_BUT"
        Me.SLOT_7_BUT.Size = New System.Drawing.Size(112, 31)
        Me.SLOT_7_BUT.TabIndex = 5
        Me.SLOT_7_BUT.Text = "Add/Remove"
        Me.SLOT_7_BUT.UseVisualStyleBackColor = True
        '
        'GRP_INFO
        '
        Me.GRP_INFO.Controls.Add(Me.SLU_NAME_LAB)
        Me.GRP_INFO.Controls.Add(Me.SLU_NAME)
        Me.GRP_INFO.Controls.Add(Me.SLU_BUS_LAB)
        Me.GRP_INFO.Controls.Add(Me.SLU_BUS)
        Me.GRP_INFO.Controls.Add(Me.EN_SPARE)
        Me.GRP_INFO.Controls.Add(Me.EN_SHARE)
        Me.GRP_INFO.Controls.Add(Me.TERM_LAB)
        Me.GRP_INFO.Controls.Add(Me.TERM_MODE)
        Me.GRP_INFO.Controls.Add(Me.CVER_LAB)
        Me.GRP_INFO.Controls.Add(Me.C_VER)
        Me.GRP_INFO.Controls.Add(Me.LOOP_LAB)
        Me.GRP_INFO.Controls.Add(Me.LOOP_ID)
        Me.GRP_INFO.Controls.Add(Me.MMSG_BUT)
        Me.GRP_INFO.Location = New System.Drawing.Point(756, 4)
        Me.GRP_INFO.Margin = New System.Windows.Forms.Padding(4)
        Me.GRP_INFO.Name = "GRP_INFO"
        Me.GRP_INFO.Padding = New System.Windows.Forms.Padding(4)
        Me.GRP_INFO.Size = New System.Drawing.Size(240, 430)
        Me.GRP_INFO.TabIndex = 1
        Me.GRP_INFO.TabStop = False
        '
        'SLU_NAME_LAB
        '
        Me.SLU_NAME_LAB.AutoSize = True
        Me.SLU_NAME_LAB.Location = New System.Drawing.Point(8, 24)
        Me.SLU_NAME_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SLU_NAME_LAB.Name = "SLU_NAME_LAB"
        Me.SLU_NAME_LAB.Size = New System.Drawing.Size(45, 17)
        Me.SLU_NAME_LAB.TabIndex = 0
        '
        'SLU_NAME
        '
        Me.SLU_NAME.MaxLength = 10
        Me.SLU_NAME.Location = New System.Drawing.Point(8, 44)
        Me.SLU_NAME.Margin = New System.Windows.Forms.Padding(4)
        Me.SLU_NAME.Name = "SLU_NAME"
        Me.SLU_NAME.Size = New System.Drawing.Size(220, 22)
        Me.SLU_NAME.TabIndex = 1
        '
        'SLU_BUS_LAB
        '
        Me.SLU_BUS_LAB.AutoSize = True
        Me.SLU_BUS_LAB.Location = New System.Drawing.Point(8, 76)
        Me.SLU_BUS_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SLU_BUS_LAB.Name = "SLU_BUS_LAB"
        Me.SLU_BUS_LAB.Size = New System.Drawing.Size(45, 17)
        Me.SLU_BUS_LAB.TabIndex = 2
        '
        'SLU_BUS
        '
        Me.SLU_BUS.ReadOnly = True
        Me.SLU_BUS.Location = New System.Drawing.Point(8, 96)
        Me.SLU_BUS.Margin = New System.Windows.Forms.Padding(4)
        Me.SLU_BUS.Name = "SLU_BUS"
        Me.SLU_BUS.Size = New System.Drawing.Size(220, 22)
        Me.SLU_BUS.TabIndex = 3
        '
        'EN_SPARE
        '
        Me.EN_SPARE.AutoSize = True
        Me.EN_SPARE.Location = New System.Drawing.Point(8, 132)
        Me.EN_SPARE.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_SPARE.Name = "EN_SPARE"
        Me.EN_SPARE.Size = New System.Drawing.Size(220, 21)
        Me.EN_SPARE.TabIndex = 4
        Me.EN_SPARE.UseVisualStyleBackColor = True
        '
        'EN_SHARE
        '
        Me.EN_SHARE.AutoSize = True
        Me.EN_SHARE.Location = New System.Drawing.Point(8, 160)
        Me.EN_SHARE.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_SHARE.Name = "EN_SHARE"
        Me.EN_SHARE.Size = New System.Drawing.Size(220, 21)
        Me.EN_SHARE.TabIndex = 5
        Me.EN_SHARE.UseVisualStyleBackColor = True
        '
        'TERM_LAB
        '
        Me.TERM_LAB.AutoSize = True
        Me.TERM_LAB.Location = New System.Drawing.Point(8, 196)
        Me.TERM_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TERM_LAB.Name = "TERM_LAB"
        Me.TERM_LAB.Size = New System.Drawing.Size(45, 17)
        Me.TERM_LAB.TabIndex = 6
        '
        'TERM_MODE
        '
        Me.TERM_MODE.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.TERM_MODE.Location = New System.Drawing.Point(8, 216)
        Me.TERM_MODE.Margin = New System.Windows.Forms.Padding(4)
        Me.TERM_MODE.Name = "TERM_MODE"
        Me.TERM_MODE.Size = New System.Drawing.Size(220, 22)
        Me.TERM_MODE.TabIndex = 7
        '
        'CVER_LAB
        '
        Me.CVER_LAB.AutoSize = True
        Me.CVER_LAB.Location = New System.Drawing.Point(8, 250)
        Me.CVER_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CVER_LAB.Name = "CVER_LAB"
        Me.CVER_LAB.Size = New System.Drawing.Size(45, 17)
        Me.CVER_LAB.TabIndex = 8
        '
        'C_VER
        '
        Me.C_VER.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.C_VER.Location = New System.Drawing.Point(8, 270)
        Me.C_VER.Margin = New System.Windows.Forms.Padding(4)
        Me.C_VER.Name = "C_VER"
        Me.C_VER.Size = New System.Drawing.Size(220, 22)
        Me.C_VER.TabIndex = 9
        '
        'LOOP_LAB
        '
        Me.LOOP_LAB.AutoSize = True
        Me.LOOP_LAB.Location = New System.Drawing.Point(8, 304)
        Me.LOOP_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LOOP_LAB.Name = "LOOP_LAB"
        Me.LOOP_LAB.Size = New System.Drawing.Size(45, 17)
        Me.LOOP_LAB.TabIndex = 10
        '
        'LOOP_ID
        '
        Me.LOOP_ID.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.LOOP_ID.Location = New System.Drawing.Point(8, 324)
        Me.LOOP_ID.Margin = New System.Windows.Forms.Padding(4)
        Me.LOOP_ID.Name = "LOOP_ID"
        Me.LOOP_ID.Size = New System.Drawing.Size(220, 22)
        Me.LOOP_ID.TabIndex = 11
        '
        'MMSG_BUT
        '
        Me.MMSG_BUT.Image = My.Resources.Resources.MGPI
        Me.MMSG_BUT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MMSG_BUT.Location = New System.Drawing.Point(8, 370)
        Me.MMSG_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.MMSG_BUT.Name = "MMSG_BUT"
        Me.MMSG_BUT.Size = New System.Drawing.Size(220, 48)
        Me.MMSG_BUT.TabIndex = 12
        Me.MMSG_BUT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MMSG_BUT.UseVisualStyleBackColor = True
        '
        'PAN_GPI
        '
        Me.PAN_GPI.Location = New System.Drawing.Point(8, 442)
        Me.PAN_GPI.Margin = New System.Windows.Forms.Padding(4)
        Me.PAN_GPI.Name = "PAN_GPI"
        Me.PAN_GPI.Size = New System.Drawing.Size(329, 220)
        Me.PAN_GPI.TabIndex = 2
        '
        'GRP_AUDIO
        '
        Me.GRP_AUDIO.Controls.Add(Me.EN_KBD)
        Me.GRP_AUDIO.Controls.Add(Me.EQ_KBD_BUT)
        Me.GRP_AUDIO.Controls.Add(Me.EN_AUX)
        Me.GRP_AUDIO.Controls.Add(Me.EQ_AUX_BUT)
        Me.GRP_AUDIO.Controls.Add(Me.EN_AUX2)
        Me.GRP_AUDIO.Controls.Add(Me.EQ_AUX2_BUT)
        Me.GRP_AUDIO.Location = New System.Drawing.Point(400, 442)
        Me.GRP_AUDIO.Margin = New System.Windows.Forms.Padding(4)
        Me.GRP_AUDIO.Name = "GRP_AUDIO"
        Me.GRP_AUDIO.Padding = New System.Windows.Forms.Padding(4)
        Me.GRP_AUDIO.Size = New System.Drawing.Size(300, 180)
        Me.GRP_AUDIO.TabIndex = 3
        Me.GRP_AUDIO.TabStop = False
        '
        'EN_KBD
        '
        Me.EN_KBD.AutoSize = True
        Me.EN_KBD.Location = New System.Drawing.Point(12, 36)
        Me.EN_KBD.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_KBD.Name = "EN_KBD"
        Me.EN_KBD.Size = New System.Drawing.Size(200, 21)
        Me.EN_KBD.TabIndex = 0
        Me.EN_KBD.UseVisualStyleBackColor = True
        '
        'EQ_KBD_BUT
        '
        Me.EQ_KBD_BUT.BackgroundImage = My.Resources.Resources.EQ
        Me.EQ_KBD_BUT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.EQ_KBD_BUT.Location = New System.Drawing.Point(228, 26)
        Me.EQ_KBD_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.EQ_KBD_BUT.Name = "EQ_KBD_BUT"
        Me.EQ_KBD_BUT.Size = New System.Drawing.Size(60, 40)
        Me.EQ_KBD_BUT.TabIndex = 1
        Me.EQ_KBD_BUT.UseVisualStyleBackColor = True
        '
        'EN_AUX
        '
        Me.EN_AUX.AutoSize = True
        Me.EN_AUX.Location = New System.Drawing.Point(12, 86)
        Me.EN_AUX.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_AUX.Name = "EN_AUX"
        Me.EN_AUX.Size = New System.Drawing.Size(200, 21)
        Me.EN_AUX.TabIndex = 2
        Me.EN_AUX.UseVisualStyleBackColor = True
        '
        'EQ_AUX_BUT
        '
        Me.EQ_AUX_BUT.BackgroundImage = My.Resources.Resources.EQ
        Me.EQ_AUX_BUT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.EQ_AUX_BUT.Location = New System.Drawing.Point(228, 76)
        Me.EQ_AUX_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.EQ_AUX_BUT.Name = "EQ_AUX_BUT"
        Me.EQ_AUX_BUT.Size = New System.Drawing.Size(60, 40)
        Me.EQ_AUX_BUT.TabIndex = 3
        Me.EQ_AUX_BUT.UseVisualStyleBackColor = True
        '
        'EN_AUX2
        '
        Me.EN_AUX2.AutoSize = True
        Me.EN_AUX2.Location = New System.Drawing.Point(12, 136)
        Me.EN_AUX2.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_AUX2.Name = "EN_AUX2"
        Me.EN_AUX2.Size = New System.Drawing.Size(200, 21)
        Me.EN_AUX2.TabIndex = 4
        Me.EN_AUX2.UseVisualStyleBackColor = True
        '
        'EQ_AUX2_BUT
        '
        Me.EQ_AUX2_BUT.BackgroundImage = My.Resources.Resources.EQ
        Me.EQ_AUX2_BUT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.EQ_AUX2_BUT.Location = New System.Drawing.Point(228, 126)
        Me.EQ_AUX2_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.EQ_AUX2_BUT.Name = "EQ_AUX2_BUT"
        Me.EQ_AUX2_BUT.Size = New System.Drawing.Size(60, 40)
        Me.EQ_AUX2_BUT.TabIndex = 5
        Me.EQ_AUX2_BUT.UseVisualStyleBackColor = True
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(764, 630)
        Me.OK_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(113, 31)
        Me.OK_BUT.TabIndex = 4
        Me.OK_BUT.Text = "OK"
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'CANC_BUT
        '
        Me.CANC_BUT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CANC_BUT.Location = New System.Drawing.Point(883, 630)
        Me.CANC_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.CANC_BUT.Name = "CANC_BUT"
        Me.CANC_BUT.Size = New System.Drawing.Size(113, 31)
        Me.CANC_BUT.TabIndex = 5
        Me.CANC_BUT.Text = "Cancel"
        Me.CANC_BUT.UseVisualStyleBackColor = True
        '
        'SLUCFG_CTL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SLOT_GRP)
        Me.Controls.Add(Me.GRP_INFO)
        Me.Controls.Add(Me.PAN_GPI)
        Me.Controls.Add(Me.GRP_AUDIO)
        Me.Controls.Add(Me.OK_BUT)
        Me.Controls.Add(Me.CANC_BUT)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "SLUCFG_CTL"
        Me.Size = New System.Drawing.Size(1004, 675)
        Me.mnuSLOT.ResumeLayout(False)
        CType(Me.SLOT_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MVL_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SLOT_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MVL_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SLOT_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MVL_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SLOT_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MVL_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SLOT_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MVL_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SLOT_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MVL_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SLOT_GRP.ResumeLayout(False)
        CType(Me.TERM_MODE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C_VER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LOOP_ID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GRP_INFO.ResumeLayout(False)
        Me.GRP_INFO.PerformLayout()
        Me.GRP_AUDIO.ResumeLayout(False)
        Me.GRP_AUDIO.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnuSLOT As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents slotMOD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents slotDEL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents slotZACA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents slotZACAB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents slotMML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SLOT_GRP As System.Windows.Forms.GroupBox
    Friend WithEvents SLOT_2 As System.Windows.Forms.PictureBox
    Friend WithEvents MVL_2 As System.Windows.Forms.PictureBox
    Friend WithEvents SLOT_2_BUT As System.Windows.Forms.Button
    Friend WithEvents SLOT_3 As System.Windows.Forms.PictureBox
    Friend WithEvents MVL_3 As System.Windows.Forms.PictureBox
    Friend WithEvents SLOT_3_BUT As System.Windows.Forms.Button
    Friend WithEvents SLOT_4 As System.Windows.Forms.PictureBox
    Friend WithEvents MVL_4 As System.Windows.Forms.PictureBox
    Friend WithEvents SLOT_4_BUT As System.Windows.Forms.Button
    Friend WithEvents SLOT_5 As System.Windows.Forms.PictureBox
    Friend WithEvents MVL_5 As System.Windows.Forms.PictureBox
    Friend WithEvents SLOT_5_BUT As System.Windows.Forms.Button
    Friend WithEvents SLOT_6 As System.Windows.Forms.PictureBox
    Friend WithEvents MVL_6 As System.Windows.Forms.PictureBox
    Friend WithEvents SLOT_6_BUT As System.Windows.Forms.Button
    Friend WithEvents SLOT_7 As System.Windows.Forms.PictureBox
    Friend WithEvents MVL_7 As System.Windows.Forms.PictureBox
    Friend WithEvents SLOT_7_BUT As System.Windows.Forms.Button
    Friend WithEvents GRP_INFO As System.Windows.Forms.GroupBox
    Friend WithEvents SLU_NAME_LAB As System.Windows.Forms.Label
    Friend WithEvents SLU_NAME As System.Windows.Forms.TextBox
    Friend WithEvents SLU_BUS_LAB As System.Windows.Forms.Label
    Friend WithEvents SLU_BUS As System.Windows.Forms.TextBox
    Friend WithEvents EN_SPARE As System.Windows.Forms.CheckBox
    Friend WithEvents EN_SHARE As System.Windows.Forms.CheckBox
    Friend WithEvents TERM_LAB As System.Windows.Forms.Label
    Friend WithEvents TERM_MODE As System.Windows.Forms.NumericUpDown
    Friend WithEvents CVER_LAB As System.Windows.Forms.Label
    Friend WithEvents C_VER As System.Windows.Forms.NumericUpDown
    Friend WithEvents LOOP_LAB As System.Windows.Forms.Label
    Friend WithEvents LOOP_ID As System.Windows.Forms.NumericUpDown
    Friend WithEvents MMSG_BUT As System.Windows.Forms.Button
    Friend WithEvents GRP_AUDIO As System.Windows.Forms.GroupBox
    Friend WithEvents EN_KBD As System.Windows.Forms.CheckBox
    Friend WithEvents EQ_KBD_BUT As System.Windows.Forms.Button
    Friend WithEvents EN_AUX As System.Windows.Forms.CheckBox
    Friend WithEvents EQ_AUX_BUT As System.Windows.Forms.Button
    Friend WithEvents EN_AUX2 As System.Windows.Forms.CheckBox
    Friend WithEvents EQ_AUX2_BUT As System.Windows.Forms.Button
    Friend WithEvents OK_BUT As System.Windows.Forms.Button
    Friend WithEvents CANC_BUT As System.Windows.Forms.Button
    Friend WithEvents PAN_GPI As QUADAVO.GPI_PAN

End Class
