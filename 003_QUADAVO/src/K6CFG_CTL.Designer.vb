<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class K6CFG_CTL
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
        Me.components = New System.ComponentModel.Container()
        Me.KBD_BUS_ID = New System.Windows.Forms.ComboBox()
        Me.K1_LAB = New System.Windows.Forms.Label()
        Me.KBD_NAME_LAB = New System.Windows.Forms.Label()
        Me.MIC_CHECK = New System.Windows.Forms.CheckBox()
        Me.KBD_NAME = New System.Windows.Forms.TextBox()
        Me.KBD_BUS_ID_LAB = New System.Windows.Forms.Label()
        Me.KBD_BUS_0 = New System.Windows.Forms.RadioButton()
        Me.KBD_BUS_1 = New System.Windows.Forms.RadioButton()
        Me.KEY_SETTINGS_GRP = New System.Windows.Forms.GroupBox()
        Me.K7_LAB = New System.Windows.Forms.Label()
        Me.K_BUT_7 = New System.Windows.Forms.Button()
        Me.K_BUT_4 = New System.Windows.Forms.Button()
        Me.K_BUT_1 = New System.Windows.Forms.Button()
        Me.K_BUT_2 = New System.Windows.Forms.Button()
        Me.KEYS_TREE = New System.Windows.Forms.TreeView()
        Me.K_BUT_3 = New System.Windows.Forms.Button()
        Me.K3_LAB = New System.Windows.Forms.Label()
        Me.K6_LAB = New System.Windows.Forms.Label()
        Me.K2_LAB = New System.Windows.Forms.Label()
        Me.K_BUT_5 = New System.Windows.Forms.Button()
        Me.K5_LAB = New System.Windows.Forms.Label()
        Me.K_BUT_6 = New System.Windows.Forms.Button()
        Me.K4_LAB = New System.Windows.Forms.Label()
        Me.KBD_SETTINGS_GRP = New System.Windows.Forms.GroupBox()
        Me.kmnuDelKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.KBD_OK_BUT = New System.Windows.Forms.Button()
        Me.kmnuDelAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.KBD_CANC_BUT = New System.Windows.Forms.Button()
        Me.kMNU = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.kmnuCOPIADA = New System.Windows.Forms.ToolStripMenuItem()
        Me.kmnuT1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.kmnuT2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.kmnuT3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.kmnuT4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.kmnuT5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.kmnuT6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.kmnuT7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.kMNUALL = New System.Windows.Forms.ToolStripMenuItem()
        Me.kmnuSETALL = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.EQ_VOL_PAN = New QUADAVO.EQ_VOL_CFG()
        Me.CHECK_CHIME = New System.Windows.Forms.CheckBox()
        Me.INFO_AUDIO_0 = New System.Windows.Forms.Button()
        Me.CHIME_NAME = New System.Windows.Forms.TextBox()
        Me.KEY_SETTINGS_GRP.SuspendLayout()
        Me.KBD_SETTINGS_GRP.SuspendLayout()
        Me.kMNU.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'KBD_BUS_ID
        '
        Me.KBD_BUS_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KBD_BUS_ID.FormattingEnabled = True
        Me.KBD_BUS_ID.Location = New System.Drawing.Point(73, 55)
        Me.KBD_BUS_ID.Margin = New System.Windows.Forms.Padding(4)
        Me.KBD_BUS_ID.Name = "KBD_BUS_ID"
        Me.KBD_BUS_ID.Size = New System.Drawing.Size(84, 24)
        Me.KBD_BUS_ID.TabIndex = 10
        '
        'K1_LAB
        '
        Me.K1_LAB.AutoSize = True
        Me.K1_LAB.BackColor = System.Drawing.Color.Transparent
        Me.K1_LAB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.K1_LAB.ForeColor = System.Drawing.Color.White
        Me.K1_LAB.Location = New System.Drawing.Point(62, 20)
        Me.K1_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.K1_LAB.Name = "K1_LAB"
        Me.K1_LAB.Size = New System.Drawing.Size(23, 25)
        Me.K1_LAB.TabIndex = 6
        Me.K1_LAB.Text = "1"
        Me.K1_LAB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KBD_NAME_LAB
        '
        Me.KBD_NAME_LAB.AutoSize = True
        Me.KBD_NAME_LAB.Location = New System.Drawing.Point(13, 27)
        Me.KBD_NAME_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.KBD_NAME_LAB.Name = "KBD_NAME_LAB"
        Me.KBD_NAME_LAB.Size = New System.Drawing.Size(45, 17)
        Me.KBD_NAME_LAB.TabIndex = 1
        Me.KBD_NAME_LAB.Text = "Name"
        '
        'MIC_CHECK
        '
        Me.MIC_CHECK.AutoSize = True
        Me.MIC_CHECK.Location = New System.Drawing.Point(17, 93)
        Me.MIC_CHECK.Margin = New System.Windows.Forms.Padding(4)
        Me.MIC_CHECK.Name = "MIC_CHECK"
        Me.MIC_CHECK.Size = New System.Drawing.Size(127, 21)
        Me.MIC_CHECK.TabIndex = 6
        Me.MIC_CHECK.Text = "Integrity control"
        Me.MIC_CHECK.UseVisualStyleBackColor = True
        '
        'KBD_NAME
        '
        Me.KBD_NAME.Location = New System.Drawing.Point(73, 23)
        Me.KBD_NAME.Margin = New System.Windows.Forms.Padding(4)
        Me.KBD_NAME.Name = "KBD_NAME"
        Me.KBD_NAME.Size = New System.Drawing.Size(195, 22)
        Me.KBD_NAME.TabIndex = 0
        '
        'KBD_BUS_ID_LAB
        '
        Me.KBD_BUS_ID_LAB.AutoSize = True
        Me.KBD_BUS_ID_LAB.Location = New System.Drawing.Point(15, 59)
        Me.KBD_BUS_ID_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.KBD_BUS_ID_LAB.Name = "KBD_BUS_ID_LAB"
        Me.KBD_BUS_ID_LAB.Size = New System.Drawing.Size(53, 17)
        Me.KBD_BUS_ID_LAB.TabIndex = 5
        Me.KBD_BUS_ID_LAB.Text = "BUS ID"
        '
        'KBD_BUS_0
        '
        Me.KBD_BUS_0.AutoSize = True
        Me.KBD_BUS_0.Location = New System.Drawing.Point(230, 149)
        Me.KBD_BUS_0.Margin = New System.Windows.Forms.Padding(4)
        Me.KBD_BUS_0.Name = "KBD_BUS_0"
        Me.KBD_BUS_0.Size = New System.Drawing.Size(69, 21)
        Me.KBD_BUS_0.TabIndex = 2
        Me.KBD_BUS_0.TabStop = True
        Me.KBD_BUS_0.Text = "BUS 0"
        Me.KBD_BUS_0.UseVisualStyleBackColor = True
        Me.KBD_BUS_0.Visible = False
        '
        'KBD_BUS_1
        '
        Me.KBD_BUS_1.AutoSize = True
        Me.KBD_BUS_1.Location = New System.Drawing.Point(230, 187)
        Me.KBD_BUS_1.Margin = New System.Windows.Forms.Padding(4)
        Me.KBD_BUS_1.Name = "KBD_BUS_1"
        Me.KBD_BUS_1.Size = New System.Drawing.Size(69, 21)
        Me.KBD_BUS_1.TabIndex = 3
        Me.KBD_BUS_1.TabStop = True
        Me.KBD_BUS_1.Text = "BUS 1"
        Me.KBD_BUS_1.UseVisualStyleBackColor = True
        Me.KBD_BUS_1.Visible = False
        '
        'KEY_SETTINGS_GRP
        '
        Me.KEY_SETTINGS_GRP.BackColor = System.Drawing.Color.SteelBlue
        Me.KEY_SETTINGS_GRP.Controls.Add(Me.K7_LAB)
        Me.KEY_SETTINGS_GRP.Controls.Add(Me.K_BUT_7)
        Me.KEY_SETTINGS_GRP.Controls.Add(Me.K_BUT_4)
        Me.KEY_SETTINGS_GRP.Controls.Add(Me.K_BUT_1)
        Me.KEY_SETTINGS_GRP.Controls.Add(Me.K_BUT_2)
        Me.KEY_SETTINGS_GRP.Controls.Add(Me.KEYS_TREE)
        Me.KEY_SETTINGS_GRP.Controls.Add(Me.K_BUT_3)
        Me.KEY_SETTINGS_GRP.Controls.Add(Me.K3_LAB)
        Me.KEY_SETTINGS_GRP.Controls.Add(Me.K6_LAB)
        Me.KEY_SETTINGS_GRP.Controls.Add(Me.K2_LAB)
        Me.KEY_SETTINGS_GRP.Controls.Add(Me.K_BUT_5)
        Me.KEY_SETTINGS_GRP.Controls.Add(Me.K1_LAB)
        Me.KEY_SETTINGS_GRP.Controls.Add(Me.K5_LAB)
        Me.KEY_SETTINGS_GRP.Controls.Add(Me.K_BUT_6)
        Me.KEY_SETTINGS_GRP.Controls.Add(Me.K4_LAB)
        Me.KEY_SETTINGS_GRP.ForeColor = System.Drawing.Color.AliceBlue
        Me.KEY_SETTINGS_GRP.Location = New System.Drawing.Point(9, 229)
        Me.KEY_SETTINGS_GRP.Margin = New System.Windows.Forms.Padding(4)
        Me.KEY_SETTINGS_GRP.Name = "KEY_SETTINGS_GRP"
        Me.KEY_SETTINGS_GRP.Padding = New System.Windows.Forms.Padding(4)
        Me.KEY_SETTINGS_GRP.Size = New System.Drawing.Size(715, 420)
        Me.KEY_SETTINGS_GRP.TabIndex = 23
        Me.KEY_SETTINGS_GRP.TabStop = False
        Me.KEY_SETTINGS_GRP.Text = "Key settings"
        '
        'K7_LAB
        '
        Me.K7_LAB.AutoSize = True
        Me.K7_LAB.BackColor = System.Drawing.Color.SteelBlue
        Me.K7_LAB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.K7_LAB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.K7_LAB.ForeColor = System.Drawing.Color.White
        Me.K7_LAB.Location = New System.Drawing.Point(196, 288)
        Me.K7_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.K7_LAB.Name = "K7_LAB"
        Me.K7_LAB.Size = New System.Drawing.Size(20, 22)
        Me.K7_LAB.TabIndex = 20
        Me.K7_LAB.Text = "7"
        '
        'K_BUT_7
        '
        Me.K_BUT_7.BackColor = System.Drawing.Color.Transparent
        Me.K_BUT_7.BackgroundImage = My.Resources.Resources.BUT_DN
        Me.K_BUT_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.K_BUT_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.K_BUT_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.K_BUT_7.ForeColor = System.Drawing.Color.Black
        Me.K_BUT_7.Location = New System.Drawing.Point(147, 314)
        Me.K_BUT_7.Margin = New System.Windows.Forms.Padding(4)
        Me.K_BUT_7.Name = "K_BUT_7"
        Me.K_BUT_7.Size = New System.Drawing.Size(101, 98)
        Me.K_BUT_7.TabIndex = 19
        Me.K_BUT_7.UseVisualStyleBackColor = False
        '
        'K_BUT_4
        '
        Me.K_BUT_4.BackgroundImage = My.Resources.Resources.BUT_DN
        Me.K_BUT_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.K_BUT_4.Location = New System.Drawing.Point(18, 180)
        Me.K_BUT_4.Margin = New System.Windows.Forms.Padding(4)
        Me.K_BUT_4.Name = "K_BUT_4"
        Me.K_BUT_4.Size = New System.Drawing.Size(104, 98)
        Me.K_BUT_4.TabIndex = 3
        Me.K_BUT_4.UseVisualStyleBackColor = True
        '
        'K_BUT_1
        '
        Me.K_BUT_1.BackgroundImage = My.Resources.Resources.BUT_DN
        Me.K_BUT_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.K_BUT_1.Location = New System.Drawing.Point(18, 45)
        Me.K_BUT_1.Margin = New System.Windows.Forms.Padding(4)
        Me.K_BUT_1.Name = "K_BUT_1"
        Me.K_BUT_1.Size = New System.Drawing.Size(104, 98)
        Me.K_BUT_1.TabIndex = 0
        Me.K_BUT_1.UseVisualStyleBackColor = True
        '
        'K_BUT_2
        '
        Me.K_BUT_2.BackgroundImage = My.Resources.Resources.BUT_DN
        Me.K_BUT_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.K_BUT_2.Location = New System.Drawing.Point(147, 45)
        Me.K_BUT_2.Margin = New System.Windows.Forms.Padding(4)
        Me.K_BUT_2.Name = "K_BUT_2"
        Me.K_BUT_2.Size = New System.Drawing.Size(104, 98)
        Me.K_BUT_2.TabIndex = 1
        Me.K_BUT_2.UseVisualStyleBackColor = True
        '
        'KEYS_TREE
        '
        Me.KEYS_TREE.BackColor = System.Drawing.Color.LightGray
        Me.KEYS_TREE.Location = New System.Drawing.Point(411, 16)
        Me.KEYS_TREE.Margin = New System.Windows.Forms.Padding(4)
        Me.KEYS_TREE.Name = "KEYS_TREE"
        Me.KEYS_TREE.Size = New System.Drawing.Size(289, 396)
        Me.KEYS_TREE.TabIndex = 15
        '
        'K_BUT_3
        '
        Me.K_BUT_3.BackgroundImage = My.Resources.Resources.BUT_DN
        Me.K_BUT_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.K_BUT_3.Location = New System.Drawing.Point(280, 45)
        Me.K_BUT_3.Margin = New System.Windows.Forms.Padding(4)
        Me.K_BUT_3.Name = "K_BUT_3"
        Me.K_BUT_3.Size = New System.Drawing.Size(104, 98)
        Me.K_BUT_3.TabIndex = 2
        Me.K_BUT_3.UseVisualStyleBackColor = True
        '
        'K3_LAB
        '
        Me.K3_LAB.AutoSize = True
        Me.K3_LAB.BackColor = System.Drawing.Color.Transparent
        Me.K3_LAB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.K3_LAB.ForeColor = System.Drawing.Color.White
        Me.K3_LAB.Location = New System.Drawing.Point(326, 20)
        Me.K3_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.K3_LAB.Name = "K3_LAB"
        Me.K3_LAB.Size = New System.Drawing.Size(23, 25)
        Me.K3_LAB.TabIndex = 8
        Me.K3_LAB.Text = "3"
        Me.K3_LAB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'K6_LAB
        '
        Me.K6_LAB.AutoSize = True
        Me.K6_LAB.BackColor = System.Drawing.Color.Transparent
        Me.K6_LAB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.K6_LAB.ForeColor = System.Drawing.Color.White
        Me.K6_LAB.Location = New System.Drawing.Point(326, 151)
        Me.K6_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.K6_LAB.Name = "K6_LAB"
        Me.K6_LAB.Size = New System.Drawing.Size(23, 25)
        Me.K6_LAB.TabIndex = 11
        Me.K6_LAB.Text = "6"
        Me.K6_LAB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'K2_LAB
        '
        Me.K2_LAB.AutoSize = True
        Me.K2_LAB.BackColor = System.Drawing.Color.Transparent
        Me.K2_LAB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.K2_LAB.ForeColor = System.Drawing.Color.White
        Me.K2_LAB.Location = New System.Drawing.Point(191, 19)
        Me.K2_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.K2_LAB.Name = "K2_LAB"
        Me.K2_LAB.Size = New System.Drawing.Size(23, 25)
        Me.K2_LAB.TabIndex = 7
        Me.K2_LAB.Text = "2"
        Me.K2_LAB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'K_BUT_5
        '
        Me.K_BUT_5.BackgroundImage = My.Resources.Resources.BUT_DN
        Me.K_BUT_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.K_BUT_5.Location = New System.Drawing.Point(147, 180)
        Me.K_BUT_5.Margin = New System.Windows.Forms.Padding(4)
        Me.K_BUT_5.Name = "K_BUT_5"
        Me.K_BUT_5.Size = New System.Drawing.Size(104, 98)
        Me.K_BUT_5.TabIndex = 4
        Me.K_BUT_5.UseVisualStyleBackColor = True
        '
        'K5_LAB
        '
        Me.K5_LAB.AutoSize = True
        Me.K5_LAB.BackColor = System.Drawing.Color.Transparent
        Me.K5_LAB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.K5_LAB.ForeColor = System.Drawing.Color.White
        Me.K5_LAB.Location = New System.Drawing.Point(191, 155)
        Me.K5_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.K5_LAB.Name = "K5_LAB"
        Me.K5_LAB.Size = New System.Drawing.Size(23, 25)
        Me.K5_LAB.TabIndex = 10
        Me.K5_LAB.Text = "5"
        Me.K5_LAB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'K_BUT_6
        '
        Me.K_BUT_6.BackgroundImage = My.Resources.Resources.BUT_DN
        Me.K_BUT_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.K_BUT_6.Location = New System.Drawing.Point(280, 180)
        Me.K_BUT_6.Margin = New System.Windows.Forms.Padding(4)
        Me.K_BUT_6.Name = "K_BUT_6"
        Me.K_BUT_6.Size = New System.Drawing.Size(104, 98)
        Me.K_BUT_6.TabIndex = 5
        Me.K_BUT_6.UseVisualStyleBackColor = True
        '
        'K4_LAB
        '
        Me.K4_LAB.AutoSize = True
        Me.K4_LAB.BackColor = System.Drawing.Color.Transparent
        Me.K4_LAB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.K4_LAB.ForeColor = System.Drawing.Color.White
        Me.K4_LAB.Location = New System.Drawing.Point(62, 155)
        Me.K4_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.K4_LAB.Name = "K4_LAB"
        Me.K4_LAB.Size = New System.Drawing.Size(23, 25)
        Me.K4_LAB.TabIndex = 9
        Me.K4_LAB.Text = "4"
        Me.K4_LAB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KBD_SETTINGS_GRP
        '
        Me.KBD_SETTINGS_GRP.BackColor = System.Drawing.Color.SteelBlue
        Me.KBD_SETTINGS_GRP.Controls.Add(Me.CHIME_NAME)
        Me.KBD_SETTINGS_GRP.Controls.Add(Me.INFO_AUDIO_0)
        Me.KBD_SETTINGS_GRP.Controls.Add(Me.CHECK_CHIME)
        Me.KBD_SETTINGS_GRP.Controls.Add(Me.KBD_BUS_ID)
        Me.KBD_SETTINGS_GRP.Controls.Add(Me.KBD_NAME_LAB)
        Me.KBD_SETTINGS_GRP.Controls.Add(Me.MIC_CHECK)
        Me.KBD_SETTINGS_GRP.Controls.Add(Me.KBD_NAME)
        Me.KBD_SETTINGS_GRP.Controls.Add(Me.KBD_BUS_ID_LAB)
        Me.KBD_SETTINGS_GRP.Controls.Add(Me.KBD_BUS_0)
        Me.KBD_SETTINGS_GRP.Controls.Add(Me.KBD_BUS_1)
        Me.KBD_SETTINGS_GRP.ForeColor = System.Drawing.Color.AliceBlue
        Me.KBD_SETTINGS_GRP.Location = New System.Drawing.Point(9, 7)
        Me.KBD_SETTINGS_GRP.Margin = New System.Windows.Forms.Padding(4)
        Me.KBD_SETTINGS_GRP.Name = "KBD_SETTINGS_GRP"
        Me.KBD_SETTINGS_GRP.Padding = New System.Windows.Forms.Padding(4)
        Me.KBD_SETTINGS_GRP.Size = New System.Drawing.Size(307, 219)
        Me.KBD_SETTINGS_GRP.TabIndex = 22
        Me.KBD_SETTINGS_GRP.TabStop = False
        Me.KBD_SETTINGS_GRP.Text = "Keyboard settings"
        '
        'kmnuDelKey
        '
        Me.kmnuDelKey.Name = "kmnuDelKey"
        Me.kmnuDelKey.Size = New System.Drawing.Size(225, 24)
        Me.kmnuDelKey.Text = "Remove configuration"
        '
        'KBD_OK_BUT
        '
        Me.KBD_OK_BUT.Location = New System.Drawing.Point(271, 657)
        Me.KBD_OK_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.KBD_OK_BUT.Name = "KBD_OK_BUT"
        Me.KBD_OK_BUT.Size = New System.Drawing.Size(100, 28)
        Me.KBD_OK_BUT.TabIndex = 21
        Me.KBD_OK_BUT.Text = "OK"
        Me.KBD_OK_BUT.UseVisualStyleBackColor = True
        '
        'kmnuDelAll
        '
        Me.kmnuDelAll.Name = "kmnuDelAll"
        Me.kmnuDelAll.Size = New System.Drawing.Size(198, 24)
        Me.kmnuDelAll.Text = "Remove ""ALL"" key"
        '
        'KBD_CANC_BUT
        '
        Me.KBD_CANC_BUT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.KBD_CANC_BUT.Location = New System.Drawing.Point(379, 657)
        Me.KBD_CANC_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.KBD_CANC_BUT.Name = "KBD_CANC_BUT"
        Me.KBD_CANC_BUT.Size = New System.Drawing.Size(100, 28)
        Me.KBD_CANC_BUT.TabIndex = 20
        Me.KBD_CANC_BUT.Text = "Cancel"
        Me.KBD_CANC_BUT.UseVisualStyleBackColor = True
        '
        'kMNU
        '
        Me.kMNU.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.kMNU.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.kmnuCOPIADA, Me.kMNUALL, Me.kmnuDelKey})
        Me.kMNU.Name = "kMNU"
        Me.kMNU.Size = New System.Drawing.Size(226, 76)
        '
        'kmnuCOPIADA
        '
        Me.kmnuCOPIADA.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.kmnuT1, Me.kmnuT2, Me.kmnuT3, Me.kmnuT4, Me.kmnuT5, Me.kmnuT6, Me.kmnuT7})
        Me.kmnuCOPIADA.Name = "kmnuCOPIADA"
        Me.kmnuCOPIADA.Size = New System.Drawing.Size(225, 24)
        Me.kmnuCOPIADA.Text = "Copy from"
        '
        'kmnuT1
        '
        Me.kmnuT1.Enabled = False
        Me.kmnuT1.Name = "kmnuT1"
        Me.kmnuT1.Size = New System.Drawing.Size(114, 24)
        Me.kmnuT1.Text = "Key 1"
        Me.kmnuT1.Visible = False
        '
        'kmnuT2
        '
        Me.kmnuT2.Enabled = False
        Me.kmnuT2.Name = "kmnuT2"
        Me.kmnuT2.Size = New System.Drawing.Size(114, 24)
        Me.kmnuT2.Text = "Key 2"
        Me.kmnuT2.Visible = False
        '
        'kmnuT3
        '
        Me.kmnuT3.Enabled = False
        Me.kmnuT3.Name = "kmnuT3"
        Me.kmnuT3.Size = New System.Drawing.Size(114, 24)
        Me.kmnuT3.Text = "Key 3"
        Me.kmnuT3.Visible = False
        '
        'kmnuT4
        '
        Me.kmnuT4.Enabled = False
        Me.kmnuT4.Name = "kmnuT4"
        Me.kmnuT4.Size = New System.Drawing.Size(114, 24)
        Me.kmnuT4.Text = "Key 4"
        Me.kmnuT4.Visible = False
        '
        'kmnuT5
        '
        Me.kmnuT5.Enabled = False
        Me.kmnuT5.Name = "kmnuT5"
        Me.kmnuT5.Size = New System.Drawing.Size(114, 24)
        Me.kmnuT5.Text = "Key 5"
        Me.kmnuT5.Visible = False
        '
        'kmnuT6
        '
        Me.kmnuT6.Enabled = False
        Me.kmnuT6.Name = "kmnuT6"
        Me.kmnuT6.Size = New System.Drawing.Size(114, 24)
        Me.kmnuT6.Text = "Key 6"
        Me.kmnuT6.Visible = False
        '
        'kmnuT7
        '
        Me.kmnuT7.Enabled = False
        Me.kmnuT7.Name = "kmnuT7"
        Me.kmnuT7.Size = New System.Drawing.Size(114, 24)
        Me.kmnuT7.Text = "Key 7"
        Me.kmnuT7.Visible = False
        '
        'kMNUALL
        '
        Me.kMNUALL.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.kmnuSETALL, Me.kmnuDelAll})
        Me.kMNUALL.Name = "kMNUALL"
        Me.kMNUALL.Size = New System.Drawing.Size(225, 24)
        Me.kMNUALL.Text = """ALL"" key"
        '
        'kmnuSETALL
        '
        Me.kmnuSETALL.Name = "kmnuSETALL"
        Me.kmnuSETALL.Size = New System.Drawing.Size(198, 24)
        Me.kmnuSETALL.Text = "Set as ""ALL"" key"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.SteelBlue
        Me.GroupBox1.Controls.Add(Me.EQ_VOL_PAN)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox1.Location = New System.Drawing.Point(324, 7)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(400, 219)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Equalizer"
        '
        'EQ_VOL_PAN
        '
        Me.EQ_VOL_PAN.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.EQ_VOL_PAN.Location = New System.Drawing.Point(44, 15)
        Me.EQ_VOL_PAN.Margin = New System.Windows.Forms.Padding(5)
        Me.EQ_VOL_PAN.Name = "EQ_VOL_PAN"
        Me.EQ_VOL_PAN.Size = New System.Drawing.Size(313, 198)
        Me.EQ_VOL_PAN.TabIndex = 22
        '
        'CHECK_CHIME
        '
        Me.CHECK_CHIME.AutoSize = True
        Me.CHECK_CHIME.Location = New System.Drawing.Point(18, 149)
        Me.CHECK_CHIME.Margin = New System.Windows.Forms.Padding(4)
        Me.CHECK_CHIME.Name = "CHECK_CHIME"
        Me.CHECK_CHIME.Size = New System.Drawing.Size(69, 21)
        Me.CHECK_CHIME.TabIndex = 11
        Me.CHECK_CHIME.Text = "Chime"
        Me.CHECK_CHIME.UseVisualStyleBackColor = True
        '
        'INFO_AUDIO_0
        '
        Me.INFO_AUDIO_0.Enabled = False
        Me.INFO_AUDIO_0.Location = New System.Drawing.Point(95, 145)
        Me.INFO_AUDIO_0.Margin = New System.Windows.Forms.Padding(4)
        Me.INFO_AUDIO_0.Name = "INFO_AUDIO_0"
        Me.INFO_AUDIO_0.Size = New System.Drawing.Size(173, 28)
        Me.INFO_AUDIO_0.TabIndex = 12
        Me.INFO_AUDIO_0.Text = "Choose..."
        Me.INFO_AUDIO_0.UseVisualStyleBackColor = True
        Me.INFO_AUDIO_0.Visible = False
        '
        'CHIME_NAME
        '
        Me.CHIME_NAME.Enabled = False
        Me.CHIME_NAME.Location = New System.Drawing.Point(17, 184)
        Me.CHIME_NAME.Margin = New System.Windows.Forms.Padding(4)
        Me.CHIME_NAME.MaxLength = 10
        Me.CHIME_NAME.Name = "CHIME_NAME"
        Me.CHIME_NAME.Size = New System.Drawing.Size(251, 22)
        Me.CHIME_NAME.TabIndex = 18
        '
        'K6CFG_CTL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.KEY_SETTINGS_GRP)
        Me.Controls.Add(Me.KBD_SETTINGS_GRP)
        Me.Controls.Add(Me.KBD_OK_BUT)
        Me.Controls.Add(Me.KBD_CANC_BUT)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "K6CFG_CTL"
        Me.Size = New System.Drawing.Size(728, 689)
        Me.KEY_SETTINGS_GRP.ResumeLayout(False)
        Me.KEY_SETTINGS_GRP.PerformLayout()
        Me.KBD_SETTINGS_GRP.ResumeLayout(False)
        Me.KBD_SETTINGS_GRP.PerformLayout()
        Me.kMNU.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KBD_BUS_ID As System.Windows.Forms.ComboBox
    Friend WithEvents K1_LAB As System.Windows.Forms.Label
    Friend WithEvents KBD_NAME_LAB As System.Windows.Forms.Label
    Friend WithEvents MIC_CHECK As System.Windows.Forms.CheckBox
    Friend WithEvents KBD_NAME As System.Windows.Forms.TextBox
    Friend WithEvents KBD_BUS_ID_LAB As System.Windows.Forms.Label
    Friend WithEvents KBD_BUS_0 As System.Windows.Forms.RadioButton
    Friend WithEvents KBD_BUS_1 As System.Windows.Forms.RadioButton
    Friend WithEvents KEY_SETTINGS_GRP As System.Windows.Forms.GroupBox
    Friend WithEvents K_BUT_4 As System.Windows.Forms.Button
    Friend WithEvents K_BUT_1 As System.Windows.Forms.Button
    Friend WithEvents K_BUT_2 As System.Windows.Forms.Button
    Friend WithEvents KEYS_TREE As System.Windows.Forms.TreeView
    Friend WithEvents K_BUT_3 As System.Windows.Forms.Button
    Friend WithEvents K3_LAB As System.Windows.Forms.Label
    Friend WithEvents K6_LAB As System.Windows.Forms.Label
    Friend WithEvents K2_LAB As System.Windows.Forms.Label
    Friend WithEvents K_BUT_5 As System.Windows.Forms.Button
    Friend WithEvents K5_LAB As System.Windows.Forms.Label
    Friend WithEvents K_BUT_6 As System.Windows.Forms.Button
    Friend WithEvents K4_LAB As System.Windows.Forms.Label
    Friend WithEvents KBD_SETTINGS_GRP As System.Windows.Forms.GroupBox
    Friend WithEvents kmnuDelKey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KBD_OK_BUT As System.Windows.Forms.Button
    Friend WithEvents kmnuDelAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KBD_CANC_BUT As System.Windows.Forms.Button
    Friend WithEvents kMNU As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents kmnuCOPIADA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents kmnuT1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents kmnuT2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents kmnuT3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents kmnuT4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents kmnuT5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents kmnuT6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents kMNUALL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents kmnuSETALL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents EQ_VOL_PAN As EQ_VOL_CFG
    Friend WithEvents K7_LAB As System.Windows.Forms.Label
    Friend WithEvents K_BUT_7 As System.Windows.Forms.Button
    Friend WithEvents kmnuT7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CHIME_NAME As System.Windows.Forms.TextBox
    Friend WithEvents INFO_AUDIO_0 As System.Windows.Forms.Button
    Friend WithEvents CHECK_CHIME As System.Windows.Forms.CheckBox
End Class
