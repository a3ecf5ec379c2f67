<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MIUCFG_CTL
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
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.CANC_BUT = New System.Windows.Forms.Button()
        Me.IN_GRP = New System.Windows.Forms.GroupBox()
        Me.GPI_8_TRIG = New System.Windows.Forms.ComboBox()
        Me.GPI_7_TRIG = New System.Windows.Forms.ComboBox()
        Me.GPI_8_MODE = New System.Windows.Forms.ComboBox()
        Me.GPI_7_MODE = New System.Windows.Forms.ComboBox()
        Me.GPI_7_ICO = New System.Windows.Forms.PictureBox()
        Me.GPI_8_BRW = New System.Windows.Forms.Button()
        Me.EN_GPI_7 = New System.Windows.Forms.CheckBox()
        Me.GPI_7_BRW = New System.Windows.Forms.Button()
        Me.GPI_8_ICO = New System.Windows.Forms.PictureBox()
        Me.EN_GPI_8 = New System.Windows.Forms.CheckBox()
        Me.GPI_6_TRIG = New System.Windows.Forms.ComboBox()
        Me.GPI_5_TRIG = New System.Windows.Forms.ComboBox()
        Me.GPI_6_MODE = New System.Windows.Forms.ComboBox()
        Me.GPI_5_MODE = New System.Windows.Forms.ComboBox()
        Me.GPI_5_ICO = New System.Windows.Forms.PictureBox()
        Me.GPI_6_BRW = New System.Windows.Forms.Button()
        Me.EN_GPI_5 = New System.Windows.Forms.CheckBox()
        Me.GPI_5_BRW = New System.Windows.Forms.Button()
        Me.GPI_6_ICO = New System.Windows.Forms.PictureBox()
        Me.EN_GPI_6 = New System.Windows.Forms.CheckBox()
        Me.GPI_4_TRIG = New System.Windows.Forms.ComboBox()
        Me.GPI_3_TRIG = New System.Windows.Forms.ComboBox()
        Me.GPI_4_MODE = New System.Windows.Forms.ComboBox()
        Me.GPI_3_MODE = New System.Windows.Forms.ComboBox()
        Me.GPI_3_ICO = New System.Windows.Forms.PictureBox()
        Me.GPI_4_BRW = New System.Windows.Forms.Button()
        Me.EN_GPI_3 = New System.Windows.Forms.CheckBox()
        Me.GPI_3_BRW = New System.Windows.Forms.Button()
        Me.GPI_4_ICO = New System.Windows.Forms.PictureBox()
        Me.EN_GPI_4 = New System.Windows.Forms.CheckBox()
        Me.GPI_2_TRIG = New System.Windows.Forms.ComboBox()
        Me.GPI_1_TRIG = New System.Windows.Forms.ComboBox()
        Me.GPI_2_MODE = New System.Windows.Forms.ComboBox()
        Me.GPI_1_MODE = New System.Windows.Forms.ComboBox()
        Me.GPI_1_ICO = New System.Windows.Forms.PictureBox()
        Me.GPI_2_BRW = New System.Windows.Forms.Button()
        Me.EN_GPI_1 = New System.Windows.Forms.CheckBox()
        Me.GPI_1_BRW = New System.Windows.Forms.Button()
        Me.GPI_2_ICO = New System.Windows.Forms.PictureBox()
        Me.EN_GPI_2 = New System.Windows.Forms.CheckBox()
        Me.OUT_GRP = New System.Windows.Forms.GroupBox()
        Me.EN_OUT_4 = New System.Windows.Forms.CheckBox()
        Me.EN_OUT_3 = New System.Windows.Forms.CheckBox()
        Me.EN_OUT_2 = New System.Windows.Forms.CheckBox()
        Me.EN_OUT_1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GRP_INFO = New System.Windows.Forms.GroupBox()
        Me.MIU_NAME = New System.Windows.Forms.TextBox()
        Me.MIU_NAME_LAB = New System.Windows.Forms.Label()
        Me.MIU_BUS = New System.Windows.Forms.TextBox()
        Me.MIU_BUS_LAB = New System.Windows.Forms.Label()
        Me.IN_GRP.SuspendLayout()
        CType(Me.GPI_7_ICO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GPI_8_ICO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GPI_5_ICO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GPI_6_ICO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GPI_3_ICO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GPI_4_ICO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GPI_1_ICO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GPI_2_ICO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OUT_GRP.SuspendLayout()
        Me.GRP_INFO.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(433, 559)
        Me.OK_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(113, 30)
        Me.OK_BUT.TabIndex = 32
        Me.OK_BUT.Text = "OK"
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'CANC_BUT
        '
        Me.CANC_BUT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CANC_BUT.Location = New System.Drawing.Point(567, 559)
        Me.CANC_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.CANC_BUT.Name = "CANC_BUT"
        Me.CANC_BUT.Size = New System.Drawing.Size(113, 30)
        Me.CANC_BUT.TabIndex = 33
        Me.CANC_BUT.Text = "Cancel"
        Me.CANC_BUT.UseVisualStyleBackColor = True
        '
        'IN_GRP
        '
        Me.IN_GRP.Controls.Add(Me.GPI_8_TRIG)
        Me.IN_GRP.Controls.Add(Me.GPI_7_TRIG)
        Me.IN_GRP.Controls.Add(Me.GPI_8_MODE)
        Me.IN_GRP.Controls.Add(Me.GPI_7_MODE)
        Me.IN_GRP.Controls.Add(Me.GPI_7_ICO)
        Me.IN_GRP.Controls.Add(Me.GPI_8_BRW)
        Me.IN_GRP.Controls.Add(Me.EN_GPI_7)
        Me.IN_GRP.Controls.Add(Me.GPI_7_BRW)
        Me.IN_GRP.Controls.Add(Me.GPI_8_ICO)
        Me.IN_GRP.Controls.Add(Me.EN_GPI_8)
        Me.IN_GRP.Controls.Add(Me.GPI_6_TRIG)
        Me.IN_GRP.Controls.Add(Me.GPI_5_TRIG)
        Me.IN_GRP.Controls.Add(Me.GPI_6_MODE)
        Me.IN_GRP.Controls.Add(Me.GPI_5_MODE)
        Me.IN_GRP.Controls.Add(Me.GPI_5_ICO)
        Me.IN_GRP.Controls.Add(Me.GPI_6_BRW)
        Me.IN_GRP.Controls.Add(Me.EN_GPI_5)
        Me.IN_GRP.Controls.Add(Me.GPI_5_BRW)
        Me.IN_GRP.Controls.Add(Me.GPI_6_ICO)
        Me.IN_GRP.Controls.Add(Me.EN_GPI_6)
        Me.IN_GRP.Controls.Add(Me.GPI_4_TRIG)
        Me.IN_GRP.Controls.Add(Me.GPI_3_TRIG)
        Me.IN_GRP.Controls.Add(Me.GPI_4_MODE)
        Me.IN_GRP.Controls.Add(Me.GPI_3_MODE)
        Me.IN_GRP.Controls.Add(Me.GPI_3_ICO)
        Me.IN_GRP.Controls.Add(Me.GPI_4_BRW)
        Me.IN_GRP.Controls.Add(Me.EN_GPI_3)
        Me.IN_GRP.Controls.Add(Me.GPI_3_BRW)
        Me.IN_GRP.Controls.Add(Me.GPI_4_ICO)
        Me.IN_GRP.Controls.Add(Me.EN_GPI_4)
        Me.IN_GRP.Controls.Add(Me.GPI_2_TRIG)
        Me.IN_GRP.Controls.Add(Me.GPI_1_TRIG)
        Me.IN_GRP.Controls.Add(Me.GPI_2_MODE)
        Me.IN_GRP.Controls.Add(Me.GPI_1_MODE)
        Me.IN_GRP.Controls.Add(Me.GPI_1_ICO)
        Me.IN_GRP.Controls.Add(Me.GPI_2_BRW)
        Me.IN_GRP.Controls.Add(Me.EN_GPI_1)
        Me.IN_GRP.Controls.Add(Me.GPI_1_BRW)
        Me.IN_GRP.Controls.Add(Me.GPI_2_ICO)
        Me.IN_GRP.Controls.Add(Me.EN_GPI_2)
        Me.IN_GRP.Location = New System.Drawing.Point(4, 4)
        Me.IN_GRP.Margin = New System.Windows.Forms.Padding(4)
        Me.IN_GRP.Name = "IN_GRP"
        Me.IN_GRP.Padding = New System.Windows.Forms.Padding(4)
        Me.IN_GRP.Size = New System.Drawing.Size(676, 435)
        Me.IN_GRP.TabIndex = 34
        Me.IN_GRP.TabStop = False
        Me.IN_GRP.Text = "Input"
        '
        'GPI_8_TRIG
        '
        Me.GPI_8_TRIG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GPI_8_TRIG.FormattingEnabled = True
        Me.GPI_8_TRIG.Location = New System.Drawing.Point(402, 395)
        Me.GPI_8_TRIG.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_8_TRIG.Name = "GPI_8_TRIG"
        Me.GPI_8_TRIG.Size = New System.Drawing.Size(124, 24)
        Me.GPI_8_TRIG.TabIndex = 71
        '
        'GPI_7_TRIG
        '
        Me.GPI_7_TRIG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GPI_7_TRIG.FormattingEnabled = True
        Me.GPI_7_TRIG.Location = New System.Drawing.Point(402, 290)
        Me.GPI_7_TRIG.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_7_TRIG.Name = "GPI_7_TRIG"
        Me.GPI_7_TRIG.Size = New System.Drawing.Size(124, 24)
        Me.GPI_7_TRIG.TabIndex = 72
        '
        'GPI_8_MODE
        '
        Me.GPI_8_MODE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GPI_8_MODE.FormattingEnabled = True
        Me.GPI_8_MODE.Location = New System.Drawing.Point(402, 361)
        Me.GPI_8_MODE.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_8_MODE.Name = "GPI_8_MODE"
        Me.GPI_8_MODE.Size = New System.Drawing.Size(124, 24)
        Me.GPI_8_MODE.TabIndex = 68
        '
        'GPI_7_MODE
        '
        Me.GPI_7_MODE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GPI_7_MODE.Location = New System.Drawing.Point(402, 258)
        Me.GPI_7_MODE.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_7_MODE.Name = "GPI_7_MODE"
        Me.GPI_7_MODE.Size = New System.Drawing.Size(124, 24)
        Me.GPI_7_MODE.TabIndex = 69
        '
        'GPI_7_ICO
        '
        Me.GPI_7_ICO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GPI_7_ICO.Image = My.Resources.Resources.GPI
        Me.GPI_7_ICO.Location = New System.Drawing.Point(342, 224)
        Me.GPI_7_ICO.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_7_ICO.Name = "GPI_7_ICO"
        Me.GPI_7_ICO.Size = New System.Drawing.Size(53, 91)
        Me.GPI_7_ICO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.GPI_7_ICO.TabIndex = 70
        Me.GPI_7_ICO.TabStop = False
        '
        'GPI_8_BRW
        '
        Me.GPI_8_BRW.Enabled = False
        Me.GPI_8_BRW.Location = New System.Drawing.Point(552, 361)
        Me.GPI_8_BRW.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_8_BRW.Name = "GPI_8_BRW"
        Me.GPI_8_BRW.Size = New System.Drawing.Size(93, 28)
        Me.GPI_8_BRW.TabIndex = 77
        Me.GPI_8_BRW.UseVisualStyleBackColor = True
        '
        'EN_GPI_7
        '
        Me.EN_GPI_7.AutoSize = True
        Me.EN_GPI_7.Location = New System.Drawing.Point(402, 230)
        Me.EN_GPI_7.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_GPI_7.Name = "EN_GPI_7"
        Me.EN_GPI_7.Size = New System.Drawing.Size(18, 17)
        Me.EN_GPI_7.TabIndex = 73
        Me.EN_GPI_7.UseVisualStyleBackColor = True
        '
        'GPI_7_BRW
        '
        Me.GPI_7_BRW.Enabled = False
        Me.GPI_7_BRW.Location = New System.Drawing.Point(552, 258)
        Me.GPI_7_BRW.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_7_BRW.Name = "GPI_7_BRW"
        Me.GPI_7_BRW.Size = New System.Drawing.Size(93, 28)
        Me.GPI_7_BRW.TabIndex = 76
        Me.GPI_7_BRW.UseVisualStyleBackColor = True
        '
        'GPI_8_ICO
        '
        Me.GPI_8_ICO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GPI_8_ICO.Image = My.Resources.Resources.GPI
        Me.GPI_8_ICO.Location = New System.Drawing.Point(342, 323)
        Me.GPI_8_ICO.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_8_ICO.Name = "GPI_8_ICO"
        Me.GPI_8_ICO.Size = New System.Drawing.Size(53, 96)
        Me.GPI_8_ICO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.GPI_8_ICO.TabIndex = 74
        Me.GPI_8_ICO.TabStop = False
        '
        'EN_GPI_8
        '
        Me.EN_GPI_8.AutoSize = True
        Me.EN_GPI_8.Location = New System.Drawing.Point(402, 333)
        Me.EN_GPI_8.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_GPI_8.Name = "EN_GPI_8"
        Me.EN_GPI_8.Size = New System.Drawing.Size(18, 17)
        Me.EN_GPI_8.TabIndex = 75
        Me.EN_GPI_8.UseVisualStyleBackColor = True
        '
        'GPI_6_TRIG
        '
        Me.GPI_6_TRIG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GPI_6_TRIG.FormattingEnabled = True
        Me.GPI_6_TRIG.Location = New System.Drawing.Point(402, 188)
        Me.GPI_6_TRIG.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_6_TRIG.Name = "GPI_6_TRIG"
        Me.GPI_6_TRIG.Size = New System.Drawing.Size(124, 24)
        Me.GPI_6_TRIG.TabIndex = 61
        '
        'GPI_5_TRIG
        '
        Me.GPI_5_TRIG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GPI_5_TRIG.FormattingEnabled = True
        Me.GPI_5_TRIG.Location = New System.Drawing.Point(402, 83)
        Me.GPI_5_TRIG.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_5_TRIG.Name = "GPI_5_TRIG"
        Me.GPI_5_TRIG.Size = New System.Drawing.Size(124, 24)
        Me.GPI_5_TRIG.TabIndex = 62
        '
        'GPI_6_MODE
        '
        Me.GPI_6_MODE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GPI_6_MODE.FormattingEnabled = True
        Me.GPI_6_MODE.Location = New System.Drawing.Point(402, 156)
        Me.GPI_6_MODE.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_6_MODE.Name = "GPI_6_MODE"
        Me.GPI_6_MODE.Size = New System.Drawing.Size(124, 24)
        Me.GPI_6_MODE.TabIndex = 58
        '
        'GPI_5_MODE
        '
        Me.GPI_5_MODE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GPI_5_MODE.Location = New System.Drawing.Point(402, 51)
        Me.GPI_5_MODE.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_5_MODE.Name = "GPI_5_MODE"
        Me.GPI_5_MODE.Size = New System.Drawing.Size(124, 24)
        Me.GPI_5_MODE.TabIndex = 59
        '
        'GPI_5_ICO
        '
        Me.GPI_5_ICO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GPI_5_ICO.Image = My.Resources.Resources.GPI
        Me.GPI_5_ICO.Location = New System.Drawing.Point(342, 23)
        Me.GPI_5_ICO.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_5_ICO.Name = "GPI_5_ICO"
        Me.GPI_5_ICO.Size = New System.Drawing.Size(53, 91)
        Me.GPI_5_ICO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.GPI_5_ICO.TabIndex = 60
        Me.GPI_5_ICO.TabStop = False
        '
        'GPI_6_BRW
        '
        Me.GPI_6_BRW.Enabled = False
        Me.GPI_6_BRW.Location = New System.Drawing.Point(552, 154)
        Me.GPI_6_BRW.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_6_BRW.Name = "GPI_6_BRW"
        Me.GPI_6_BRW.Size = New System.Drawing.Size(93, 28)
        Me.GPI_6_BRW.TabIndex = 67
        Me.GPI_6_BRW.UseVisualStyleBackColor = True
        '
        'EN_GPI_5
        '
        Me.EN_GPI_5.AutoSize = True
        Me.EN_GPI_5.Location = New System.Drawing.Point(402, 23)
        Me.EN_GPI_5.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_GPI_5.Name = "EN_GPI_5"
        Me.EN_GPI_5.Size = New System.Drawing.Size(18, 17)
        Me.EN_GPI_5.TabIndex = 63
        Me.EN_GPI_5.UseVisualStyleBackColor = True
        '
        'GPI_5_BRW
        '
        Me.GPI_5_BRW.Enabled = False
        Me.GPI_5_BRW.Location = New System.Drawing.Point(552, 51)
        Me.GPI_5_BRW.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_5_BRW.Name = "GPI_5_BRW"
        Me.GPI_5_BRW.Size = New System.Drawing.Size(93, 28)
        Me.GPI_5_BRW.TabIndex = 66
        Me.GPI_5_BRW.UseVisualStyleBackColor = True
        '
        'GPI_6_ICO
        '
        Me.GPI_6_ICO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GPI_6_ICO.Image = My.Resources.Resources.GPI
        Me.GPI_6_ICO.Location = New System.Drawing.Point(342, 122)
        Me.GPI_6_ICO.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_6_ICO.Name = "GPI_6_ICO"
        Me.GPI_6_ICO.Size = New System.Drawing.Size(53, 96)
        Me.GPI_6_ICO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.GPI_6_ICO.TabIndex = 64
        Me.GPI_6_ICO.TabStop = False
        '
        'EN_GPI_6
        '
        Me.EN_GPI_6.AutoSize = True
        Me.EN_GPI_6.Location = New System.Drawing.Point(402, 122)
        Me.EN_GPI_6.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_GPI_6.Name = "EN_GPI_6"
        Me.EN_GPI_6.Size = New System.Drawing.Size(18, 17)
        Me.EN_GPI_6.TabIndex = 65
        Me.EN_GPI_6.UseVisualStyleBackColor = True
        '
        'GPI_4_TRIG
        '
        Me.GPI_4_TRIG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GPI_4_TRIG.FormattingEnabled = True
        Me.GPI_4_TRIG.Location = New System.Drawing.Point(68, 395)
        Me.GPI_4_TRIG.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_4_TRIG.Name = "GPI_4_TRIG"
        Me.GPI_4_TRIG.Size = New System.Drawing.Size(124, 24)
        Me.GPI_4_TRIG.TabIndex = 51
        '
        'GPI_3_TRIG
        '
        Me.GPI_3_TRIG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GPI_3_TRIG.FormattingEnabled = True
        Me.GPI_3_TRIG.Location = New System.Drawing.Point(68, 290)
        Me.GPI_3_TRIG.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_3_TRIG.Name = "GPI_3_TRIG"
        Me.GPI_3_TRIG.Size = New System.Drawing.Size(124, 24)
        Me.GPI_3_TRIG.TabIndex = 52
        '
        'GPI_4_MODE
        '
        Me.GPI_4_MODE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GPI_4_MODE.FormattingEnabled = True
        Me.GPI_4_MODE.Location = New System.Drawing.Point(68, 361)
        Me.GPI_4_MODE.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_4_MODE.Name = "GPI_4_MODE"
        Me.GPI_4_MODE.Size = New System.Drawing.Size(124, 24)
        Me.GPI_4_MODE.TabIndex = 48
        '
        'GPI_3_MODE
        '
        Me.GPI_3_MODE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GPI_3_MODE.Location = New System.Drawing.Point(68, 258)
        Me.GPI_3_MODE.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_3_MODE.Name = "GPI_3_MODE"
        Me.GPI_3_MODE.Size = New System.Drawing.Size(124, 24)
        Me.GPI_3_MODE.TabIndex = 49
        '
        'GPI_3_ICO
        '
        Me.GPI_3_ICO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GPI_3_ICO.Image = My.Resources.Resources.GPI
        Me.GPI_3_ICO.Location = New System.Drawing.Point(8, 224)
        Me.GPI_3_ICO.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_3_ICO.Name = "GPI_3_ICO"
        Me.GPI_3_ICO.Size = New System.Drawing.Size(53, 91)
        Me.GPI_3_ICO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.GPI_3_ICO.TabIndex = 50
        Me.GPI_3_ICO.TabStop = False
        '
        'GPI_4_BRW
        '
        Me.GPI_4_BRW.Enabled = False
        Me.GPI_4_BRW.Location = New System.Drawing.Point(218, 361)
        Me.GPI_4_BRW.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_4_BRW.Name = "GPI_4_BRW"
        Me.GPI_4_BRW.Size = New System.Drawing.Size(93, 28)
        Me.GPI_4_BRW.TabIndex = 57
        Me.GPI_4_BRW.UseVisualStyleBackColor = True
        '
        'EN_GPI_3
        '
        Me.EN_GPI_3.AutoSize = True
        Me.EN_GPI_3.Location = New System.Drawing.Point(68, 230)
        Me.EN_GPI_3.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_GPI_3.Name = "EN_GPI_3"
        Me.EN_GPI_3.Size = New System.Drawing.Size(18, 17)
        Me.EN_GPI_3.TabIndex = 53
        Me.EN_GPI_3.UseVisualStyleBackColor = True
        '
        'GPI_3_BRW
        '
        Me.GPI_3_BRW.Enabled = False
        Me.GPI_3_BRW.Location = New System.Drawing.Point(218, 258)
        Me.GPI_3_BRW.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_3_BRW.Name = "GPI_3_BRW"
        Me.GPI_3_BRW.Size = New System.Drawing.Size(93, 28)
        Me.GPI_3_BRW.TabIndex = 56
        Me.GPI_3_BRW.UseVisualStyleBackColor = True
        '
        'GPI_4_ICO
        '
        Me.GPI_4_ICO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GPI_4_ICO.Image = My.Resources.Resources.GPI
        Me.GPI_4_ICO.Location = New System.Drawing.Point(8, 323)
        Me.GPI_4_ICO.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_4_ICO.Name = "GPI_4_ICO"
        Me.GPI_4_ICO.Size = New System.Drawing.Size(53, 96)
        Me.GPI_4_ICO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.GPI_4_ICO.TabIndex = 54
        Me.GPI_4_ICO.TabStop = False
        '
        'EN_GPI_4
        '
        Me.EN_GPI_4.AutoSize = True
        Me.EN_GPI_4.Location = New System.Drawing.Point(68, 333)
        Me.EN_GPI_4.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_GPI_4.Name = "EN_GPI_4"
        Me.EN_GPI_4.Size = New System.Drawing.Size(18, 17)
        Me.EN_GPI_4.TabIndex = 55
        Me.EN_GPI_4.UseVisualStyleBackColor = True
        '
        'GPI_2_TRIG
        '
        Me.GPI_2_TRIG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GPI_2_TRIG.FormattingEnabled = True
        Me.GPI_2_TRIG.Location = New System.Drawing.Point(68, 188)
        Me.GPI_2_TRIG.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_2_TRIG.Name = "GPI_2_TRIG"
        Me.GPI_2_TRIG.Size = New System.Drawing.Size(124, 24)
        Me.GPI_2_TRIG.TabIndex = 41
        '
        'GPI_1_TRIG
        '
        Me.GPI_1_TRIG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GPI_1_TRIG.FormattingEnabled = True
        Me.GPI_1_TRIG.Location = New System.Drawing.Point(68, 83)
        Me.GPI_1_TRIG.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_1_TRIG.Name = "GPI_1_TRIG"
        Me.GPI_1_TRIG.Size = New System.Drawing.Size(124, 24)
        Me.GPI_1_TRIG.TabIndex = 42
        '
        'GPI_2_MODE
        '
        Me.GPI_2_MODE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GPI_2_MODE.FormattingEnabled = True
        Me.GPI_2_MODE.Location = New System.Drawing.Point(68, 156)
        Me.GPI_2_MODE.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_2_MODE.Name = "GPI_2_MODE"
        Me.GPI_2_MODE.Size = New System.Drawing.Size(124, 24)
        Me.GPI_2_MODE.TabIndex = 38
        '
        'GPI_1_MODE
        '
        Me.GPI_1_MODE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GPI_1_MODE.Location = New System.Drawing.Point(68, 51)
        Me.GPI_1_MODE.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_1_MODE.Name = "GPI_1_MODE"
        Me.GPI_1_MODE.Size = New System.Drawing.Size(124, 24)
        Me.GPI_1_MODE.TabIndex = 39
        '
        'GPI_1_ICO
        '
        Me.GPI_1_ICO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GPI_1_ICO.Image = My.Resources.Resources.GPI
        Me.GPI_1_ICO.Location = New System.Drawing.Point(8, 23)
        Me.GPI_1_ICO.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_1_ICO.Name = "GPI_1_ICO"
        Me.GPI_1_ICO.Size = New System.Drawing.Size(53, 91)
        Me.GPI_1_ICO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.GPI_1_ICO.TabIndex = 40
        Me.GPI_1_ICO.TabStop = False
        '
        'GPI_2_BRW
        '
        Me.GPI_2_BRW.Enabled = False
        Me.GPI_2_BRW.Location = New System.Drawing.Point(218, 154)
        Me.GPI_2_BRW.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_2_BRW.Name = "GPI_2_BRW"
        Me.GPI_2_BRW.Size = New System.Drawing.Size(93, 28)
        Me.GPI_2_BRW.TabIndex = 47
        Me.GPI_2_BRW.UseVisualStyleBackColor = True
        '
        'EN_GPI_1
        '
        Me.EN_GPI_1.AutoSize = True
        Me.EN_GPI_1.Location = New System.Drawing.Point(68, 23)
        Me.EN_GPI_1.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_GPI_1.Name = "EN_GPI_1"
        Me.EN_GPI_1.Size = New System.Drawing.Size(18, 17)
        Me.EN_GPI_1.TabIndex = 43
        Me.EN_GPI_1.UseVisualStyleBackColor = True
        '
        'GPI_1_BRW
        '
        Me.GPI_1_BRW.Enabled = False
        Me.GPI_1_BRW.Location = New System.Drawing.Point(218, 51)
        Me.GPI_1_BRW.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_1_BRW.Name = "GPI_1_BRW"
        Me.GPI_1_BRW.Size = New System.Drawing.Size(93, 28)
        Me.GPI_1_BRW.TabIndex = 46
        Me.GPI_1_BRW.UseVisualStyleBackColor = True
        '
        'GPI_2_ICO
        '
        Me.GPI_2_ICO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GPI_2_ICO.Image = My.Resources.Resources.GPI
        Me.GPI_2_ICO.Location = New System.Drawing.Point(8, 122)
        Me.GPI_2_ICO.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_2_ICO.Name = "GPI_2_ICO"
        Me.GPI_2_ICO.Size = New System.Drawing.Size(53, 96)
        Me.GPI_2_ICO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.GPI_2_ICO.TabIndex = 44
        Me.GPI_2_ICO.TabStop = False
        '
        'EN_GPI_2
        '
        Me.EN_GPI_2.AutoSize = True
        Me.EN_GPI_2.Location = New System.Drawing.Point(68, 122)
        Me.EN_GPI_2.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_GPI_2.Name = "EN_GPI_2"
        Me.EN_GPI_2.Size = New System.Drawing.Size(18, 17)
        Me.EN_GPI_2.TabIndex = 45
        Me.EN_GPI_2.UseVisualStyleBackColor = True
        '
        'OUT_GRP
        '
        Me.OUT_GRP.Controls.Add(Me.EN_OUT_4)
        Me.OUT_GRP.Controls.Add(Me.EN_OUT_3)
        Me.OUT_GRP.Controls.Add(Me.EN_OUT_2)
        Me.OUT_GRP.Controls.Add(Me.EN_OUT_1)
        Me.OUT_GRP.Controls.Add(Me.GroupBox2)
        Me.OUT_GRP.Location = New System.Drawing.Point(4, 447)
        Me.OUT_GRP.Margin = New System.Windows.Forms.Padding(4)
        Me.OUT_GRP.Name = "OUT_GRP"
        Me.OUT_GRP.Padding = New System.Windows.Forms.Padding(4)
        Me.OUT_GRP.Size = New System.Drawing.Size(293, 142)
        Me.OUT_GRP.TabIndex = 35
        Me.OUT_GRP.TabStop = False
        Me.OUT_GRP.Text = "Output"
        '
        'EN_OUT_4
        '
        Me.EN_OUT_4.AutoSize = True
        Me.EN_OUT_4.Location = New System.Drawing.Point(8, 107)
        Me.EN_OUT_4.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_OUT_4.Name = "EN_OUT_4"
        Me.EN_OUT_4.Size = New System.Drawing.Size(18, 17)
        Me.EN_OUT_4.TabIndex = 48
        Me.EN_OUT_4.UseVisualStyleBackColor = True
        '
        'EN_OUT_3
        '
        Me.EN_OUT_3.AutoSize = True
        Me.EN_OUT_3.Location = New System.Drawing.Point(8, 82)
        Me.EN_OUT_3.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_OUT_3.Name = "EN_OUT_3"
        Me.EN_OUT_3.Size = New System.Drawing.Size(18, 17)
        Me.EN_OUT_3.TabIndex = 47
        Me.EN_OUT_3.UseVisualStyleBackColor = True
        '
        'EN_OUT_2
        '
        Me.EN_OUT_2.AutoSize = True
        Me.EN_OUT_2.Location = New System.Drawing.Point(8, 57)
        Me.EN_OUT_2.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_OUT_2.Name = "EN_OUT_2"
        Me.EN_OUT_2.Size = New System.Drawing.Size(18, 17)
        Me.EN_OUT_2.TabIndex = 46
        Me.EN_OUT_2.UseVisualStyleBackColor = True
        '
        'EN_OUT_1
        '
        Me.EN_OUT_1.AutoSize = True
        Me.EN_OUT_1.Location = New System.Drawing.Point(8, 32)
        Me.EN_OUT_1.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_OUT_1.Name = "EN_OUT_1"
        Me.EN_OUT_1.Size = New System.Drawing.Size(18, 17)
        Me.EN_OUT_1.TabIndex = 44
        Me.EN_OUT_1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(371, 0)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(537, 222)
        Me.GroupBox2.TabIndex = 37
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Equalizer"
        '
        'GRP_INFO
        '
        Me.GRP_INFO.Controls.Add(Me.MIU_NAME)
        Me.GRP_INFO.Controls.Add(Me.MIU_NAME_LAB)
        Me.GRP_INFO.Controls.Add(Me.MIU_BUS)
        Me.GRP_INFO.Controls.Add(Me.MIU_BUS_LAB)
        Me.GRP_INFO.Location = New System.Drawing.Point(315, 447)
        Me.GRP_INFO.Margin = New System.Windows.Forms.Padding(4)
        Me.GRP_INFO.Name = "GRP_INFO"
        Me.GRP_INFO.Padding = New System.Windows.Forms.Padding(4)
        Me.GRP_INFO.Size = New System.Drawing.Size(365, 74)
        Me.GRP_INFO.TabIndex = 36
        Me.GRP_INFO.TabStop = False
        Me.GRP_INFO.Text = "Info"
        '
        'MIU_NAME
        '
        Me.MIU_NAME.Location = New System.Drawing.Point(155, 41)
        Me.MIU_NAME.Margin = New System.Windows.Forms.Padding(4)
        Me.MIU_NAME.MaxLength = 10
        Me.MIU_NAME.Name = "MIU_NAME"
        Me.MIU_NAME.Size = New System.Drawing.Size(176, 22)
        Me.MIU_NAME.TabIndex = 0
        '
        'MIU_NAME_LAB
        '
        Me.MIU_NAME_LAB.AutoSize = True
        Me.MIU_NAME_LAB.Location = New System.Drawing.Point(151, 20)
        Me.MIU_NAME_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MIU_NAME_LAB.Name = "MIU_NAME_LAB"
        Me.MIU_NAME_LAB.Size = New System.Drawing.Size(80, 17)
        Me.MIU_NAME_LAB.TabIndex = 4
        Me.MIU_NAME_LAB.Text = "Zone name"
        '
        'MIU_BUS
        '
        Me.MIU_BUS.Enabled = False
        Me.MIU_BUS.Location = New System.Drawing.Point(24, 41)
        Me.MIU_BUS.Margin = New System.Windows.Forms.Padding(4)
        Me.MIU_BUS.Name = "MIU_BUS"
        Me.MIU_BUS.Size = New System.Drawing.Size(100, 22)
        Me.MIU_BUS.TabIndex = 3
        '
        'MIU_BUS_LAB
        '
        Me.MIU_BUS_LAB.AutoSize = True
        Me.MIU_BUS_LAB.Location = New System.Drawing.Point(20, 21)
        Me.MIU_BUS_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MIU_BUS_LAB.Name = "MIU_BUS_LAB"
        Me.MIU_BUS_LAB.Size = New System.Drawing.Size(115, 17)
        Me.MIU_BUS_LAB.TabIndex = 2
        Me.MIU_BUS_LAB.Text = "Phisical address:"
        '
        'MIUCFG_CTL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GRP_INFO)
        Me.Controls.Add(Me.OUT_GRP)
        Me.Controls.Add(Me.IN_GRP)
        Me.Controls.Add(Me.OK_BUT)
        Me.Controls.Add(Me.CANC_BUT)
        Me.Name = "MIUCFG_CTL"
        Me.Size = New System.Drawing.Size(692, 609)
        Me.IN_GRP.ResumeLayout(False)
        Me.IN_GRP.PerformLayout()
        CType(Me.GPI_7_ICO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GPI_8_ICO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GPI_5_ICO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GPI_6_ICO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GPI_3_ICO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GPI_4_ICO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GPI_1_ICO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GPI_2_ICO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OUT_GRP.ResumeLayout(False)
        Me.OUT_GRP.PerformLayout()
        Me.GRP_INFO.ResumeLayout(False)
        Me.GRP_INFO.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_BUT As System.Windows.Forms.Button
    Friend WithEvents CANC_BUT As System.Windows.Forms.Button
    Friend WithEvents IN_GRP As System.Windows.Forms.GroupBox
    Friend WithEvents OUT_GRP As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GPI_2_TRIG As System.Windows.Forms.ComboBox
    Friend WithEvents GPI_1_TRIG As System.Windows.Forms.ComboBox
    Friend WithEvents GPI_2_MODE As System.Windows.Forms.ComboBox
    Friend WithEvents GPI_1_MODE As System.Windows.Forms.ComboBox
    Friend WithEvents GPI_1_ICO As System.Windows.Forms.PictureBox
    Friend WithEvents GPI_2_BRW As System.Windows.Forms.Button
    Friend WithEvents EN_GPI_1 As System.Windows.Forms.CheckBox
    Friend WithEvents GPI_1_BRW As System.Windows.Forms.Button
    Friend WithEvents GPI_2_ICO As System.Windows.Forms.PictureBox
    Friend WithEvents EN_GPI_2 As System.Windows.Forms.CheckBox
    Friend WithEvents GPI_4_TRIG As System.Windows.Forms.ComboBox
    Friend WithEvents GPI_3_TRIG As System.Windows.Forms.ComboBox
    Friend WithEvents GPI_4_MODE As System.Windows.Forms.ComboBox
    Friend WithEvents GPI_3_MODE As System.Windows.Forms.ComboBox
    Friend WithEvents GPI_3_ICO As System.Windows.Forms.PictureBox
    Friend WithEvents GPI_4_BRW As System.Windows.Forms.Button
    Friend WithEvents EN_GPI_3 As System.Windows.Forms.CheckBox
    Friend WithEvents GPI_3_BRW As System.Windows.Forms.Button
    Friend WithEvents GPI_4_ICO As System.Windows.Forms.PictureBox
    Friend WithEvents EN_GPI_4 As System.Windows.Forms.CheckBox
    Friend WithEvents GPI_8_TRIG As System.Windows.Forms.ComboBox
    Friend WithEvents GPI_7_TRIG As System.Windows.Forms.ComboBox
    Friend WithEvents GPI_8_MODE As System.Windows.Forms.ComboBox
    Friend WithEvents GPI_7_MODE As System.Windows.Forms.ComboBox
    Friend WithEvents GPI_7_ICO As System.Windows.Forms.PictureBox
    Friend WithEvents GPI_8_BRW As System.Windows.Forms.Button
    Friend WithEvents EN_GPI_7 As System.Windows.Forms.CheckBox
    Friend WithEvents GPI_7_BRW As System.Windows.Forms.Button
    Friend WithEvents GPI_8_ICO As System.Windows.Forms.PictureBox
    Friend WithEvents EN_GPI_8 As System.Windows.Forms.CheckBox
    Friend WithEvents GPI_6_TRIG As System.Windows.Forms.ComboBox
    Friend WithEvents GPI_5_TRIG As System.Windows.Forms.ComboBox
    Friend WithEvents GPI_6_MODE As System.Windows.Forms.ComboBox
    Friend WithEvents GPI_5_MODE As System.Windows.Forms.ComboBox
    Friend WithEvents GPI_5_ICO As System.Windows.Forms.PictureBox
    Friend WithEvents GPI_6_BRW As System.Windows.Forms.Button
    Friend WithEvents EN_GPI_5 As System.Windows.Forms.CheckBox
    Friend WithEvents GPI_5_BRW As System.Windows.Forms.Button
    Friend WithEvents GPI_6_ICO As System.Windows.Forms.PictureBox
    Friend WithEvents EN_GPI_6 As System.Windows.Forms.CheckBox
    Friend WithEvents EN_OUT_4 As System.Windows.Forms.CheckBox
    Friend WithEvents EN_OUT_3 As System.Windows.Forms.CheckBox
    Friend WithEvents EN_OUT_2 As System.Windows.Forms.CheckBox
    Friend WithEvents EN_OUT_1 As System.Windows.Forms.CheckBox
    Friend WithEvents GRP_INFO As System.Windows.Forms.GroupBox
    Friend WithEvents MIU_NAME As System.Windows.Forms.TextBox
    Friend WithEvents MIU_NAME_LAB As System.Windows.Forms.Label
    Friend WithEvents MIU_BUS As System.Windows.Forms.TextBox
    Friend WithEvents MIU_BUS_LAB As System.Windows.Forms.Label

End Class
