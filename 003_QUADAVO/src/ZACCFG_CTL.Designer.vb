<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZACCFG_CTL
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GRP_INFO = New System.Windows.Forms.GroupBox()
        Me.GRP_CTRL = New System.Windows.Forms.GroupBox()
        Me.GRP_AUTOVOL = New System.Windows.Forms.GroupBox()
        Me.GRP_EQ = New System.Windows.Forms.GroupBox()
        Me.MSG_GRP = New System.Windows.Forms.GroupBox()
        Me.PAN_GPI = New QUADAVO.GPI_PAN()
        Me.GRP_MUSIC = New System.Windows.Forms.GroupBox()
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.CANC_BUT = New System.Windows.Forms.Button()
        Me.ZAC_BUS_LAB = New System.Windows.Forms.Label()
        Me.ZAC_BUS = New System.Windows.Forms.TextBox()
        Me.ZAC_NAME_LAB = New System.Windows.Forms.Label()
        Me.ZAC_NAME = New System.Windows.Forms.TextBox()
        Me.ZAC_TYPE_LAB = New System.Windows.Forms.Label()
        Me.SAC_NAME_LAB = New System.Windows.Forms.Label()
        Me.SAC_NAME = New System.Windows.Forms.TextBox()
        Me.EN_LINE_CTRL = New System.Windows.Forms.CheckBox()
        Me.EN_SECONDA_LINEA = New System.Windows.Forms.CheckBox()
        Me.EN_LINE2_CTRL = New System.Windows.Forms.CheckBox()
        Me.AMP_CTRL = New System.Windows.Forms.CheckBox()
        Me.EN_MML = New System.Windows.Forms.CheckBox()
        Me.SETTINGS_BUT = New System.Windows.Forms.Button()
        Me.AUTOVOL_0 = New System.Windows.Forms.RadioButton()
        Me.AUTOVOL_3 = New System.Windows.Forms.RadioButton()
        Me.AUTOVOL_6 = New System.Windows.Forms.RadioButton()
        Me.AUTOVOL_9 = New System.Windows.Forms.RadioButton()
        Me.EQ_VOL_PAN = New QUADAVO.EQ_VOL_CFG()
        Me.EN_MSG_0 = New System.Windows.Forms.CheckBox()
        Me.MSG_0_NAME = New System.Windows.Forms.TextBox()
        Me.MSG_0_BRW = New System.Windows.Forms.Button()
        Me.EN_MSG_1 = New System.Windows.Forms.CheckBox()
        Me.MSG_1_NAME = New System.Windows.Forms.TextBox()
        Me.MSG_1_BRW = New System.Windows.Forms.Button()
        Me.EN_MUSIC = New System.Windows.Forms.CheckBox()
        Me.AUX1 = New System.Windows.Forms.CheckBox()
        Me.AUX2 = New System.Windows.Forms.CheckBox()
        Me.AUXL = New System.Windows.Forms.CheckBox()
        Me.VOLUME_LAB = New System.Windows.Forms.Label()
        Me.OUT_VOL = New System.Windows.Forms.TrackBar()
        Me.MUTE_LAB = New System.Windows.Forms.Label()
        Me.VOL_NUM = New System.Windows.Forms.NumericUpDown()
        Me.MUTE_VOL = New System.Windows.Forms.CheckBox()
        Me.GRP_INFO.SuspendLayout()
        Me.GRP_CTRL.SuspendLayout()
        Me.GRP_AUTOVOL.SuspendLayout()
        Me.GRP_EQ.SuspendLayout()
        Me.MSG_GRP.SuspendLayout()
        Me.GRP_MUSIC.SuspendLayout()
        CType(Me.OUT_VOL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VOL_NUM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GRP_INFO
        '
        Me.GRP_INFO.Controls.Add(Me.ZAC_BUS_LAB)
        Me.GRP_INFO.Controls.Add(Me.ZAC_BUS)
        Me.GRP_INFO.Controls.Add(Me.ZAC_NAME_LAB)
        Me.GRP_INFO.Controls.Add(Me.ZAC_NAME)
        Me.GRP_INFO.Controls.Add(Me.ZAC_TYPE_LAB)
        Me.GRP_INFO.Controls.Add(Me.SAC_NAME_LAB)
        Me.GRP_INFO.Controls.Add(Me.SAC_NAME)
        Me.GRP_INFO.Location = New System.Drawing.Point(4, 4)
        Me.GRP_INFO.Margin = New System.Windows.Forms.Padding(4)
        Me.GRP_INFO.Name = "GRP_INFO"
        Me.GRP_INFO.Padding = New System.Windows.Forms.Padding(4)
        Me.GRP_INFO.Size = New System.Drawing.Size(310, 120)
        Me.GRP_INFO.TabIndex = 0
        Me.GRP_INFO.TabStop = False
        Me.GRP_INFO.Text = "Info"
        '
        'GRP_CTRL
        '
        Me.GRP_CTRL.Controls.Add(Me.EN_LINE_CTRL)
        Me.GRP_CTRL.Controls.Add(Me.EN_SECONDA_LINEA)
        Me.GRP_CTRL.Controls.Add(Me.EN_LINE2_CTRL)
        Me.GRP_CTRL.Controls.Add(Me.AMP_CTRL)
        Me.GRP_CTRL.Controls.Add(Me.EN_MML)
        Me.GRP_CTRL.Controls.Add(Me.SETTINGS_BUT)
        Me.GRP_CTRL.Location = New System.Drawing.Point(4, 130)
        Me.GRP_CTRL.Margin = New System.Windows.Forms.Padding(4)
        Me.GRP_CTRL.Name = "GRP_CTRL"
        Me.GRP_CTRL.Padding = New System.Windows.Forms.Padding(4)
        Me.GRP_CTRL.Size = New System.Drawing.Size(310, 215)
        Me.GRP_CTRL.TabIndex = 1
        Me.GRP_CTRL.TabStop = False
        Me.GRP_CTRL.Text = "Controls"
        '
        'GRP_AUTOVOL
        '
        Me.GRP_AUTOVOL.Controls.Add(Me.AUTOVOL_0)
        Me.GRP_AUTOVOL.Controls.Add(Me.AUTOVOL_3)
        Me.GRP_AUTOVOL.Controls.Add(Me.AUTOVOL_6)
        Me.GRP_AUTOVOL.Controls.Add(Me.AUTOVOL_9)
        Me.GRP_AUTOVOL.Location = New System.Drawing.Point(4, 351)
        Me.GRP_AUTOVOL.Margin = New System.Windows.Forms.Padding(4)
        Me.GRP_AUTOVOL.Name = "GRP_AUTOVOL"
        Me.GRP_AUTOVOL.Padding = New System.Windows.Forms.Padding(4)
        Me.GRP_AUTOVOL.Size = New System.Drawing.Size(310, 70)
        Me.GRP_AUTOVOL.TabIndex = 2
        Me.GRP_AUTOVOL.TabStop = False
        Me.GRP_AUTOVOL.Text = "Self adjust volume"
        '
        'GRP_EQ
        '
        Me.GRP_EQ.Controls.Add(Me.EQ_VOL_PAN)
        Me.GRP_EQ.Location = New System.Drawing.Point(322, 4)
        Me.GRP_EQ.Margin = New System.Windows.Forms.Padding(4)
        Me.GRP_EQ.Name = "GRP_EQ"
        Me.GRP_EQ.Padding = New System.Windows.Forms.Padding(4)
        Me.GRP_EQ.Size = New System.Drawing.Size(345, 235)
        Me.GRP_EQ.TabIndex = 3
        Me.GRP_EQ.TabStop = False
        Me.GRP_EQ.Text = "Equalizer"
        '
        'MSG_GRP
        '
        Me.MSG_GRP.Controls.Add(Me.EN_MSG_0)
        Me.MSG_GRP.Controls.Add(Me.MSG_0_NAME)
        Me.MSG_GRP.Controls.Add(Me.MSG_0_BRW)
        Me.MSG_GRP.Controls.Add(Me.EN_MSG_1)
        Me.MSG_GRP.Controls.Add(Me.MSG_1_NAME)
        Me.MSG_GRP.Controls.Add(Me.MSG_1_BRW)
        Me.MSG_GRP.Location = New System.Drawing.Point(322, 245)
        Me.MSG_GRP.Margin = New System.Windows.Forms.Padding(4)
        Me.MSG_GRP.Name = "MSG_GRP"
        Me.MSG_GRP.Padding = New System.Windows.Forms.Padding(4)
        Me.MSG_GRP.Size = New System.Drawing.Size(345, 110)
        Me.MSG_GRP.TabIndex = 4
        Me.MSG_GRP.TabStop = False
        Me.MSG_GRP.Text = "Messages"
        '
        'PAN_GPI
        '
        Me.PAN_GPI.Location = New System.Drawing.Point(322, 361)
        Me.PAN_GPI.Margin = New System.Windows.Forms.Padding(4)
        Me.PAN_GPI.Name = "PAN_GPI"
        Me.PAN_GPI.Size = New System.Drawing.Size(330, 240)
        Me.PAN_GPI.TabIndex = 5
        '
        'GRP_MUSIC
        '
        Me.GRP_MUSIC.Controls.Add(Me.EN_MUSIC)
        Me.GRP_MUSIC.Controls.Add(Me.AUX1)
        Me.GRP_MUSIC.Controls.Add(Me.AUX2)
        Me.GRP_MUSIC.Controls.Add(Me.AUXL)
        Me.GRP_MUSIC.Controls.Add(Me.VOLUME_LAB)
        Me.GRP_MUSIC.Controls.Add(Me.OUT_VOL)
        Me.GRP_MUSIC.Controls.Add(Me.MUTE_LAB)
        Me.GRP_MUSIC.Controls.Add(Me.VOL_NUM)
        Me.GRP_MUSIC.Controls.Add(Me.MUTE_VOL)
        Me.GRP_MUSIC.Location = New System.Drawing.Point(675, 4)
        Me.GRP_MUSIC.Margin = New System.Windows.Forms.Padding(4)
        Me.GRP_MUSIC.Name = "GRP_MUSIC"
        Me.GRP_MUSIC.Padding = New System.Windows.Forms.Padding(4)
        Me.GRP_MUSIC.Size = New System.Drawing.Size(283, 290)
        Me.GRP_MUSIC.TabIndex = 6
        Me.GRP_MUSIC.TabStop = False
        Me.GRP_MUSIC.Text = "Music"
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(700, 600)
        Me.OK_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(113, 30)
        Me.OK_BUT.TabIndex = 7
        Me.OK_BUT.Text = "OK"
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'CANC_BUT
        '
        Me.CANC_BUT.Location = New System.Drawing.Point(830, 600)
        Me.CANC_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.CANC_BUT.Name = "CANC_BUT"
        Me.CANC_BUT.Size = New System.Drawing.Size(113, 30)
        Me.CANC_BUT.TabIndex = 8
        Me.CANC_BUT.Text = "Cancel"
        Me.CANC_BUT.UseVisualStyleBackColor = True
        '
        'ZAC_BUS_LAB
        '
        Me.ZAC_BUS_LAB.AutoSize = True
        Me.ZAC_BUS_LAB.Location = New System.Drawing.Point(8, 23)
        Me.ZAC_BUS_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ZAC_BUS_LAB.Name = "ZAC_BUS_LAB"
        Me.ZAC_BUS_LAB.Size = New System.Drawing.Size(115, 17)
        Me.ZAC_BUS_LAB.TabIndex = 0
        Me.ZAC_BUS_LAB.Text = "Phisical address:"
        '
        'ZAC_BUS
        '
        Me.ZAC_BUS.Enabled = False
        Me.ZAC_BUS.Location = New System.Drawing.Point(12, 44)
        Me.ZAC_BUS.Margin = New System.Windows.Forms.Padding(4)
        Me.ZAC_BUS.Name = "ZAC_BUS"
        Me.ZAC_BUS.Size = New System.Drawing.Size(130, 22)
        Me.ZAC_BUS.TabIndex = 1
        '
        'ZAC_NAME_LAB
        '
        Me.ZAC_NAME_LAB.AutoSize = True
        Me.ZAC_NAME_LAB.Location = New System.Drawing.Point(150, 23)
        Me.ZAC_NAME_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ZAC_NAME_LAB.Name = "ZAC_NAME_LAB"
        Me.ZAC_NAME_LAB.Size = New System.Drawing.Size(80, 17)
        Me.ZAC_NAME_LAB.TabIndex = 2
        Me.ZAC_NAME_LAB.Text = "Zone name"
        '
        'ZAC_NAME
        '
        Me.ZAC_NAME.Location = New System.Drawing.Point(150, 44)
        Me.ZAC_NAME.Margin = New System.Windows.Forms.Padding(4)
        Me.ZAC_NAME.Name = "ZAC_NAME"
        Me.ZAC_NAME.MaxLength = 10
        Me.ZAC_NAME.Size = New System.Drawing.Size(150, 22)
        Me.ZAC_NAME.TabIndex = 3
        '
        'ZAC_TYPE_LAB
        '
        Me.ZAC_TYPE_LAB.AutoSize = True
        Me.ZAC_TYPE_LAB.Location = New System.Drawing.Point(9, 82)
        Me.ZAC_TYPE_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ZAC_TYPE_LAB.Name = "ZAC_TYPE_LAB"
        Me.ZAC_TYPE_LAB.Size = New System.Drawing.Size(40, 17)
        Me.ZAC_TYPE_LAB.TabIndex = 4
        Me.ZAC_TYPE_LAB.Text = "ZAC"
        '
        'SAC_NAME_LAB
        '
        Me.SAC_NAME_LAB.AutoSize = True
        Me.SAC_NAME_LAB.Location = New System.Drawing.Point(150, 72)
        Me.SAC_NAME_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SAC_NAME_LAB.Name = "SAC_NAME_LAB"
        Me.SAC_NAME_LAB.Size = New System.Drawing.Size(70, 17)
        Me.SAC_NAME_LAB.TabIndex = 5
        Me.SAC_NAME_LAB.Text = "SAC name"
        '
        'SAC_NAME
        '
        Me.SAC_NAME.Location = New System.Drawing.Point(150, 91)
        Me.SAC_NAME.Margin = New System.Windows.Forms.Padding(4)
        Me.SAC_NAME.Name = "SAC_NAME"
        Me.SAC_NAME.Size = New System.Drawing.Size(150, 22)
        Me.SAC_NAME.TabIndex = 6
        '
        'EN_LINE_CTRL
        '
        Me.EN_LINE_CTRL.AutoSize = True
        Me.EN_LINE_CTRL.Location = New System.Drawing.Point(12, 26)
        Me.EN_LINE_CTRL.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_LINE_CTRL.Name = "EN_LINE_CTRL"
        Me.EN_LINE_CTRL.Size = New System.Drawing.Size(150, 21)
        Me.EN_LINE_CTRL.TabIndex = 0
        Me.EN_LINE_CTRL.Text = "Enable line control"
        Me.EN_LINE_CTRL.UseVisualStyleBackColor = True
        '
        'EN_SECONDA_LINEA
        '
        Me.EN_SECONDA_LINEA.AutoSize = True
        Me.EN_SECONDA_LINEA.Location = New System.Drawing.Point(12, 54)
        Me.EN_SECONDA_LINEA.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_SECONDA_LINEA.Name = "EN_SECONDA_LINEA"
        Me.EN_SECONDA_LINEA.Size = New System.Drawing.Size(150, 21)
        Me.EN_SECONDA_LINEA.TabIndex = 1
        Me.EN_SECONDA_LINEA.Text = "Enable second line"
        Me.EN_SECONDA_LINEA.UseVisualStyleBackColor = True
        '
        'EN_LINE2_CTRL
        '
        Me.EN_LINE2_CTRL.AutoSize = True
        Me.EN_LINE2_CTRL.Location = New System.Drawing.Point(12, 82)
        Me.EN_LINE2_CTRL.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_LINE2_CTRL.Name = "EN_LINE2_CTRL"
        Me.EN_LINE2_CTRL.Size = New System.Drawing.Size(150, 21)
        Me.EN_LINE2_CTRL.TabIndex = 2
        Me.EN_LINE2_CTRL.Text = "Enable line 2 control"
        Me.EN_LINE2_CTRL.UseVisualStyleBackColor = True
        '
        'AMP_CTRL
        '
        Me.AMP_CTRL.AutoSize = True
        Me.AMP_CTRL.Location = New System.Drawing.Point(12, 110)
        Me.AMP_CTRL.Margin = New System.Windows.Forms.Padding(4)
        Me.AMP_CTRL.Name = "AMP_CTRL"
        Me.AMP_CTRL.Size = New System.Drawing.Size(150, 21)
        Me.AMP_CTRL.TabIndex = 3
        Me.AMP_CTRL.Text = "Amplifier control"
        Me.AMP_CTRL.UseVisualStyleBackColor = True
        '
        'EN_MML
        '
        Me.EN_MML.AutoSize = True
        Me.EN_MML.Location = New System.Drawing.Point(12, 138)
        Me.EN_MML.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_MML.Name = "EN_MML"
        Me.EN_MML.Size = New System.Drawing.Size(150, 21)
        Me.EN_MML.TabIndex = 4
        Me.EN_MML.Text = "Enable MML"
        Me.EN_MML.UseVisualStyleBackColor = True
        '
        'SETTINGS_BUT
        '
        Me.SETTINGS_BUT.Location = New System.Drawing.Point(12, 170)
        Me.SETTINGS_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.SETTINGS_BUT.Name = "SETTINGS_BUT"
        Me.SETTINGS_BUT.Size = New System.Drawing.Size(200, 30)
        Me.SETTINGS_BUT.TabIndex = 5
        Me.SETTINGS_BUT.Text = "Settings"
        Me.SETTINGS_BUT.UseVisualStyleBackColor = True
        '
        'AUTOVOL_0
        '
        Me.AUTOVOL_0.AutoSize = True
        Me.AUTOVOL_0.Location = New System.Drawing.Point(12, 30)
        Me.AUTOVOL_0.Margin = New System.Windows.Forms.Padding(4)
        Me.AUTOVOL_0.Name = "AUTOVOL_0"
        Me.AUTOVOL_0.Size = New System.Drawing.Size(60, 21)
        Me.AUTOVOL_0.TabIndex = 0
        Me.AUTOVOL_0.TabStop = True
        Me.AUTOVOL_0.Text = "0 dB"
        Me.AUTOVOL_0.UseVisualStyleBackColor = True
        '
        'AUTOVOL_3
        '
        Me.AUTOVOL_3.AutoSize = True
        Me.AUTOVOL_3.Location = New System.Drawing.Point(82, 30)
        Me.AUTOVOL_3.Margin = New System.Windows.Forms.Padding(4)
        Me.AUTOVOL_3.Name = "AUTOVOL_3"
        Me.AUTOVOL_3.Size = New System.Drawing.Size(60, 21)
        Me.AUTOVOL_3.TabIndex = 1
        Me.AUTOVOL_3.TabStop = True
        Me.AUTOVOL_3.Text = "+3 dB"
        Me.AUTOVOL_3.UseVisualStyleBackColor = True
        '
        'AUTOVOL_6
        '
        Me.AUTOVOL_6.AutoSize = True
        Me.AUTOVOL_6.Location = New System.Drawing.Point(152, 30)
        Me.AUTOVOL_6.Margin = New System.Windows.Forms.Padding(4)
        Me.AUTOVOL_6.Name = "AUTOVOL_6"
        Me.AUTOVOL_6.Size = New System.Drawing.Size(60, 21)
        Me.AUTOVOL_6.TabIndex = 2
        Me.AUTOVOL_6.TabStop = True
        Me.AUTOVOL_6.Text = "+6 dB"
        Me.AUTOVOL_6.UseVisualStyleBackColor = True
        '
        'AUTOVOL_9
        '
        Me.AUTOVOL_9.AutoSize = True
        Me.AUTOVOL_9.Location = New System.Drawing.Point(222, 30)
        Me.AUTOVOL_9.Margin = New System.Windows.Forms.Padding(4)
        Me.AUTOVOL_9.Name = "AUTOVOL_9"
        Me.AUTOVOL_9.Size = New System.Drawing.Size(60, 21)
        Me.AUTOVOL_9.TabIndex = 3
        Me.AUTOVOL_9.TabStop = True
        Me.AUTOVOL_9.Text = "+9 dB"
        Me.AUTOVOL_9.UseVisualStyleBackColor = True
        '
        'EQ_VOL_PAN
        '
        Me.EQ_VOL_PAN.Location = New System.Drawing.Point(16, 26)
        Me.EQ_VOL_PAN.Margin = New System.Windows.Forms.Padding(5)
        Me.EQ_VOL_PAN.Name = "EQ_VOL_PAN"
        Me.EQ_VOL_PAN.Size = New System.Drawing.Size(313, 198)
        Me.EQ_VOL_PAN.TabIndex = 0
        '
        'EN_MSG_0
        '
        Me.EN_MSG_0.AutoSize = True
        Me.EN_MSG_0.Location = New System.Drawing.Point(12, 30)
        Me.EN_MSG_0.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_MSG_0.Name = "EN_MSG_0"
        Me.EN_MSG_0.Size = New System.Drawing.Size(70, 21)
        Me.EN_MSG_0.TabIndex = 0
        Me.EN_MSG_0.Text = "MSG 1"
        Me.EN_MSG_0.UseVisualStyleBackColor = True
        '
        'MSG_0_NAME
        '
        Me.MSG_0_NAME.Location = New System.Drawing.Point(90, 28)
        Me.MSG_0_NAME.Margin = New System.Windows.Forms.Padding(4)
        Me.MSG_0_NAME.Name = "MSG_0_NAME"
        Me.MSG_0_NAME.ReadOnly = True
        Me.MSG_0_NAME.Size = New System.Drawing.Size(150, 22)
        Me.MSG_0_NAME.TabIndex = 1
        '
        'MSG_0_BRW
        '
        Me.MSG_0_BRW.Location = New System.Drawing.Point(248, 25)
        Me.MSG_0_BRW.Margin = New System.Windows.Forms.Padding(4)
        Me.MSG_0_BRW.Name = "MSG_0_BRW"
        Me.MSG_0_BRW.Size = New System.Drawing.Size(88, 28)
        Me.MSG_0_BRW.TabIndex = 2
        Me.MSG_0_BRW.Text = "..."
        Me.MSG_0_BRW.UseVisualStyleBackColor = True
        '
        'EN_MSG_1
        '
        Me.EN_MSG_1.AutoSize = True
        Me.EN_MSG_1.Location = New System.Drawing.Point(12, 68)
        Me.EN_MSG_1.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_MSG_1.Name = "EN_MSG_1"
        Me.EN_MSG_1.Size = New System.Drawing.Size(70, 21)
        Me.EN_MSG_1.TabIndex = 3
        Me.EN_MSG_1.Text = "MSG 2"
        Me.EN_MSG_1.UseVisualStyleBackColor = True
        '
        'MSG_1_NAME
        '
        Me.MSG_1_NAME.Location = New System.Drawing.Point(90, 66)
        Me.MSG_1_NAME.Margin = New System.Windows.Forms.Padding(4)
        Me.MSG_1_NAME.Name = "MSG_1_NAME"
        Me.MSG_1_NAME.ReadOnly = True
        Me.MSG_1_NAME.Size = New System.Drawing.Size(150, 22)
        Me.MSG_1_NAME.TabIndex = 4
        '
        'MSG_1_BRW
        '
        Me.MSG_1_BRW.Location = New System.Drawing.Point(248, 63)
        Me.MSG_1_BRW.Margin = New System.Windows.Forms.Padding(4)
        Me.MSG_1_BRW.Name = "MSG_1_BRW"
        Me.MSG_1_BRW.Size = New System.Drawing.Size(88, 28)
        Me.MSG_1_BRW.TabIndex = 5
        Me.MSG_1_BRW.Text = "..."
        Me.MSG_1_BRW.UseVisualStyleBackColor = True
        '
        'EN_MUSIC
        '
        Me.EN_MUSIC.AutoSize = True
        Me.EN_MUSIC.Location = New System.Drawing.Point(12, 26)
        Me.EN_MUSIC.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_MUSIC.Name = "EN_MUSIC"
        Me.EN_MUSIC.Size = New System.Drawing.Size(80, 21)
        Me.EN_MUSIC.TabIndex = 0
        Me.EN_MUSIC.Text = "Music"
        Me.EN_MUSIC.UseVisualStyleBackColor = True
        '
        'AUX1
        '
        Me.AUX1.AutoSize = True
        Me.AUX1.Location = New System.Drawing.Point(12, 56)
        Me.AUX1.Margin = New System.Windows.Forms.Padding(4)
        Me.AUX1.Name = "AUX1"
        Me.AUX1.Size = New System.Drawing.Size(66, 21)
        Me.AUX1.TabIndex = 1
        Me.AUX1.Text = "AUX 1"
        Me.AUX1.UseVisualStyleBackColor = True
        '
        'AUX2
        '
        Me.AUX2.AutoSize = True
        Me.AUX2.Location = New System.Drawing.Point(12, 86)
        Me.AUX2.Margin = New System.Windows.Forms.Padding(4)
        Me.AUX2.Name = "AUX2"
        Me.AUX2.Size = New System.Drawing.Size(66, 21)
        Me.AUX2.TabIndex = 2
        Me.AUX2.Text = "AUX 2"
        Me.AUX2.UseVisualStyleBackColor = True
        '
        'AUXL
        '
        Me.AUXL.AutoSize = True
        Me.AUXL.Location = New System.Drawing.Point(12, 116)
        Me.AUXL.Margin = New System.Windows.Forms.Padding(4)
        Me.AUXL.Name = "AUXL"
        Me.AUXL.Size = New System.Drawing.Size(66, 21)
        Me.AUXL.TabIndex = 3
        Me.AUXL.Text = "AUX L"
        Me.AUXL.UseVisualStyleBackColor = True
        '
        'VOLUME_LAB
        '
        Me.VOLUME_LAB.AutoSize = True
        Me.VOLUME_LAB.Location = New System.Drawing.Point(157, 26)
        Me.VOLUME_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.VOLUME_LAB.Name = "VOLUME_LAB"
        Me.VOLUME_LAB.Size = New System.Drawing.Size(55, 17)
        Me.VOLUME_LAB.TabIndex = 4
        Me.VOLUME_LAB.Text = "Volume"
        '
        'OUT_VOL
        '
        Me.OUT_VOL.Location = New System.Drawing.Point(160, 46)
        Me.OUT_VOL.Margin = New System.Windows.Forms.Padding(4)
        Me.OUT_VOL.Name = "OUT_VOL"
        Me.OUT_VOL.Maximum = 14
        Me.OUT_VOL.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.OUT_VOL.Size = New System.Drawing.Size(56, 149)
        Me.OUT_VOL.TabIndex = 5
        '
        'MUTE_LAB
        '
        Me.MUTE_LAB.AutoSize = True
        Me.MUTE_LAB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MUTE_LAB.Location = New System.Drawing.Point(150, 204)
        Me.MUTE_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MUTE_LAB.Name = "MUTE_LAB"
        Me.MUTE_LAB.Size = New System.Drawing.Size(51, 17)
        Me.MUTE_LAB.TabIndex = 6
        Me.MUTE_LAB.Text = "MUTE"
        Me.MUTE_LAB.Visible = False
        '
        'VOL_NUM
        '
        Me.VOL_NUM.Location = New System.Drawing.Point(150, 202)
        Me.VOL_NUM.Margin = New System.Windows.Forms.Padding(4)
        Me.VOL_NUM.Name = "VOL_NUM"
        Me.VOL_NUM.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.VOL_NUM.Minimum = New Decimal(New Integer() {72, 0, 0, -2147483648})
        Me.VOL_NUM.Size = New System.Drawing.Size(57, 22)
        Me.VOL_NUM.TabIndex = 7
        '
        'MUTE_VOL
        '
        Me.MUTE_VOL.AutoSize = True
        Me.MUTE_VOL.Location = New System.Drawing.Point(212, 202)
        Me.MUTE_VOL.Margin = New System.Windows.Forms.Padding(4)
        Me.MUTE_VOL.Name = "MUTE_VOL"
        Me.MUTE_VOL.Size = New System.Drawing.Size(61, 21)
        Me.MUTE_VOL.TabIndex = 8
        Me.MUTE_VOL.Text = "Mute"
        Me.MUTE_VOL.UseVisualStyleBackColor = True
        '
        'ZACCFG_CTL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GRP_INFO)
        Me.Controls.Add(Me.GRP_CTRL)
        Me.Controls.Add(Me.GRP_AUTOVOL)
        Me.Controls.Add(Me.GRP_EQ)
        Me.Controls.Add(Me.MSG_GRP)
        Me.Controls.Add(Me.PAN_GPI)
        Me.Controls.Add(Me.GRP_MUSIC)
        Me.Controls.Add(Me.OK_BUT)
        Me.Controls.Add(Me.CANC_BUT)
        Me.Name = "ZACCFG_CTL"
        Me.Size = New System.Drawing.Size(962, 658)
        Me.GRP_INFO.ResumeLayout(False)
        Me.GRP_INFO.PerformLayout()
        Me.GRP_CTRL.ResumeLayout(False)
        Me.GRP_CTRL.PerformLayout()
        Me.GRP_AUTOVOL.ResumeLayout(False)
        Me.GRP_AUTOVOL.PerformLayout()
        Me.GRP_EQ.ResumeLayout(False)
        Me.GRP_EQ.PerformLayout()
        Me.MSG_GRP.ResumeLayout(False)
        Me.MSG_GRP.PerformLayout()
        Me.GRP_MUSIC.ResumeLayout(False)
        Me.GRP_MUSIC.PerformLayout()
        CType(Me.OUT_VOL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VOL_NUM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GRP_INFO As System.Windows.Forms.GroupBox
    Friend WithEvents GRP_CTRL As System.Windows.Forms.GroupBox
    Friend WithEvents GRP_AUTOVOL As System.Windows.Forms.GroupBox
    Friend WithEvents GRP_EQ As System.Windows.Forms.GroupBox
    Friend WithEvents MSG_GRP As System.Windows.Forms.GroupBox
    Friend WithEvents PAN_GPI As QUADAVO.GPI_PAN
    Friend WithEvents GRP_MUSIC As System.Windows.Forms.GroupBox
    Friend WithEvents OK_BUT As System.Windows.Forms.Button
    Friend WithEvents CANC_BUT As System.Windows.Forms.Button
    Friend WithEvents ZAC_BUS_LAB As System.Windows.Forms.Label
    Friend WithEvents ZAC_BUS As System.Windows.Forms.TextBox
    Friend WithEvents ZAC_NAME_LAB As System.Windows.Forms.Label
    Friend WithEvents ZAC_NAME As System.Windows.Forms.TextBox
    Friend WithEvents ZAC_TYPE_LAB As System.Windows.Forms.Label
    Friend WithEvents SAC_NAME_LAB As System.Windows.Forms.Label
    Friend WithEvents SAC_NAME As System.Windows.Forms.TextBox
    Friend WithEvents EN_LINE_CTRL As System.Windows.Forms.CheckBox
    Friend WithEvents EN_SECONDA_LINEA As System.Windows.Forms.CheckBox
    Friend WithEvents EN_LINE2_CTRL As System.Windows.Forms.CheckBox
    Friend WithEvents AMP_CTRL As System.Windows.Forms.CheckBox
    Friend WithEvents EN_MML As System.Windows.Forms.CheckBox
    Friend WithEvents SETTINGS_BUT As System.Windows.Forms.Button
    Friend WithEvents AUTOVOL_0 As System.Windows.Forms.RadioButton
    Friend WithEvents AUTOVOL_3 As System.Windows.Forms.RadioButton
    Friend WithEvents AUTOVOL_6 As System.Windows.Forms.RadioButton
    Friend WithEvents AUTOVOL_9 As System.Windows.Forms.RadioButton
    Friend WithEvents EQ_VOL_PAN As QUADAVO.EQ_VOL_CFG
    Friend WithEvents EN_MSG_0 As System.Windows.Forms.CheckBox
    Friend WithEvents MSG_0_NAME As System.Windows.Forms.TextBox
    Friend WithEvents MSG_0_BRW As System.Windows.Forms.Button
    Friend WithEvents EN_MSG_1 As System.Windows.Forms.CheckBox
    Friend WithEvents MSG_1_NAME As System.Windows.Forms.TextBox
    Friend WithEvents MSG_1_BRW As System.Windows.Forms.Button
    Friend WithEvents EN_MUSIC As System.Windows.Forms.CheckBox
    Friend WithEvents AUX1 As System.Windows.Forms.CheckBox
    Friend WithEvents AUX2 As System.Windows.Forms.CheckBox
    Friend WithEvents AUXL As System.Windows.Forms.CheckBox
    Friend WithEvents VOLUME_LAB As System.Windows.Forms.Label
    Friend WithEvents OUT_VOL As System.Windows.Forms.TrackBar
    Friend WithEvents MUTE_LAB As System.Windows.Forms.Label
    Friend WithEvents VOL_NUM As System.Windows.Forms.NumericUpDown
    Friend WithEvents MUTE_VOL As System.Windows.Forms.CheckBox

End Class
