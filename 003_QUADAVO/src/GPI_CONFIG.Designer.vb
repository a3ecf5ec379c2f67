<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GPI_CONFIG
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
    'Può essere modificata usando Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GPI_GRP = New System.Windows.Forms.GroupBox()
        Me.GEN_SND = New System.Windows.Forms.GroupBox()
        Me.AUDIOSEQ_GRP = New System.Windows.Forms.GroupBox()
        Me.PTY_GRP = New System.Windows.Forms.GroupBox()
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.CANC_BUT = New System.Windows.Forms.Button()
        Me.MODE_LAB = New System.Windows.Forms.Label()
        Me.GPI_MODE = New System.Windows.Forms.ComboBox()
        Me.TRIG_LAB = New System.Windows.Forms.Label()
        Me.GPI_TRIG = New System.Windows.Forms.ComboBox()
        Me.DURATION_LAB = New System.Windows.Forms.Label()
        Me.GPI_DURATION = New System.Windows.Forms.NumericUpDown()
        Me.AUDIOLEN_LAB = New System.Windows.Forms.Label()
        Me.GPI_AUDIOLEN = New System.Windows.Forms.TextBox()
        Me.PE_NAME_LAB = New System.Windows.Forms.Label()
        Me.PE_NAME = New System.Windows.Forms.TextBox()
        Me.LOOP_PAN = New System.Windows.Forms.Panel()
        Me.DEF_DEST_LAB = New System.Windows.Forms.Label()
        Me.DEF_DEST_LIST = New System.Windows.Forms.ComboBox()
        Me.PLAYLOOP_0 = New System.Windows.Forms.RadioButton()
        Me.PLAYTIME = New System.Windows.Forms.RadioButton()
        Me.PLAY_TIMES = New System.Windows.Forms.NumericUpDown()
        Me.TIMES_LAB = New System.Windows.Forms.Label()
        Me.AUDIO_0 = New System.Windows.Forms.ListBox()
        Me.AUDIO_1 = New System.Windows.Forms.ListBox()
        Me.AUDIO_2 = New System.Windows.Forms.ListBox()
        Me.INFO_AUDIO_0 = New System.Windows.Forms.Button()
        Me.INFO_AUDIO_1 = New System.Windows.Forms.Button()
        Me.INFO_AUDIO_2 = New System.Windows.Forms.Button()
        Me.GPI_PTY_0 = New System.Windows.Forms.RadioButton()
        Me.GPI_PTY_1 = New System.Windows.Forms.RadioButton()
        Me.GPI_PTY_2 = New System.Windows.Forms.RadioButton()
        Me.GPI_PTY_3 = New System.Windows.Forms.RadioButton()
        Me.GPI_PTY_4 = New System.Windows.Forms.RadioButton()
        Me.GPI_PTY_5 = New System.Windows.Forms.RadioButton()
        Me.GPI_PTY_6 = New System.Windows.Forms.RadioButton()
        Me.GPI_PTY_7 = New System.Windows.Forms.RadioButton()
        Me.GPI_PTY_8 = New System.Windows.Forms.RadioButton()
        Me.GPI_PTY_9 = New System.Windows.Forms.RadioButton()
        Me.GPI_PTY_10 = New System.Windows.Forms.RadioButton()
        Me.GPI_GRP.SuspendLayout()
        Me.GEN_SND.SuspendLayout()
        Me.AUDIOSEQ_GRP.SuspendLayout()
        Me.PTY_GRP.SuspendLayout()
        Me.LOOP_PAN.SuspendLayout()
        CType(Me.GPI_DURATION, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PLAY_TIMES, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GPI_GRP
        '
        Me.GPI_GRP.Controls.Add(Me.MODE_LAB)
        Me.GPI_GRP.Controls.Add(Me.GPI_MODE)
        Me.GPI_GRP.Controls.Add(Me.TRIG_LAB)
        Me.GPI_GRP.Controls.Add(Me.GPI_TRIG)
        Me.GPI_GRP.Controls.Add(Me.DURATION_LAB)
        Me.GPI_GRP.Controls.Add(Me.GPI_DURATION)
        Me.GPI_GRP.Controls.Add(Me.AUDIOLEN_LAB)
        Me.GPI_GRP.Controls.Add(Me.GPI_AUDIOLEN)
        Me.GPI_GRP.Location = New System.Drawing.Point(16, 7)
        Me.GPI_GRP.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_GRP.Padding = New System.Windows.Forms.Padding(4)
        Me.GPI_GRP.Size = New System.Drawing.Size(300, 166)
        Me.GPI_GRP.TabIndex = 0
        Me.GPI_GRP.TabStop = False
        Me.GPI_GRP.Text = "Input"
        Me.GPI_GRP.Name = "GPI_GRP"
        '
        'GEN_SND
        '
        Me.GEN_SND.Controls.Add(Me.PE_NAME_LAB)
        Me.GEN_SND.Controls.Add(Me.PE_NAME)
        Me.GEN_SND.Controls.Add(Me.LOOP_PAN)
        Me.GEN_SND.Controls.Add(Me.DEF_DEST_LAB)
        Me.GEN_SND.Controls.Add(Me.DEF_DEST_LIST)
        Me.GEN_SND.Location = New System.Drawing.Point(324, 7)
        Me.GEN_SND.Margin = New System.Windows.Forms.Padding(4)
        Me.GEN_SND.Padding = New System.Windows.Forms.Padding(4)
        Me.GEN_SND.Size = New System.Drawing.Size(372, 166)
        Me.GEN_SND.TabIndex = 1
        Me.GEN_SND.TabStop = False
        Me.GEN_SND.Text = "Generals"
        Me.GEN_SND.Name = "GEN_SND"
        '
        'AUDIOSEQ_GRP
        '
        Me.AUDIOSEQ_GRP.Controls.Add(Me.AUDIO_0)
        Me.AUDIOSEQ_GRP.Controls.Add(Me.AUDIO_1)
        Me.AUDIOSEQ_GRP.Controls.Add(Me.AUDIO_2)
        Me.AUDIOSEQ_GRP.Controls.Add(Me.INFO_AUDIO_0)
        Me.AUDIOSEQ_GRP.Controls.Add(Me.INFO_AUDIO_1)
        Me.AUDIOSEQ_GRP.Controls.Add(Me.INFO_AUDIO_2)
        Me.AUDIOSEQ_GRP.Location = New System.Drawing.Point(16, 181)
        Me.AUDIOSEQ_GRP.Margin = New System.Windows.Forms.Padding(4)
        Me.AUDIOSEQ_GRP.Padding = New System.Windows.Forms.Padding(4)
        Me.AUDIOSEQ_GRP.Size = New System.Drawing.Size(547, 183)
        Me.AUDIOSEQ_GRP.TabIndex = 2
        Me.AUDIOSEQ_GRP.TabStop = False
        Me.AUDIOSEQ_GRP.Text = "Content"
        Me.AUDIOSEQ_GRP.Name = "AUDIOSEQ_GRP"
        '
        'PTY_GRP
        '
        Me.PTY_GRP.Controls.Add(Me.GPI_PTY_0)
        Me.PTY_GRP.Controls.Add(Me.GPI_PTY_1)
        Me.PTY_GRP.Controls.Add(Me.GPI_PTY_2)
        Me.PTY_GRP.Controls.Add(Me.GPI_PTY_3)
        Me.PTY_GRP.Controls.Add(Me.GPI_PTY_4)
        Me.PTY_GRP.Controls.Add(Me.GPI_PTY_5)
        Me.PTY_GRP.Controls.Add(Me.GPI_PTY_6)
        Me.PTY_GRP.Controls.Add(Me.GPI_PTY_7)
        Me.PTY_GRP.Controls.Add(Me.GPI_PTY_8)
        Me.PTY_GRP.Controls.Add(Me.GPI_PTY_9)
        Me.PTY_GRP.Controls.Add(Me.GPI_PTY_10)
        Me.PTY_GRP.Location = New System.Drawing.Point(571, 181)
        Me.PTY_GRP.Margin = New System.Windows.Forms.Padding(4)
        Me.PTY_GRP.Padding = New System.Windows.Forms.Padding(4)
        Me.PTY_GRP.Size = New System.Drawing.Size(125, 183)
        Me.PTY_GRP.TabIndex = 3
        Me.PTY_GRP.TabStop = False
        Me.PTY_GRP.Text = "Priority"
        Me.PTY_GRP.Name = "PTY_GRP"
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(249, 372)
        Me.OK_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_BUT.Size = New System.Drawing.Size(100, 28)
        Me.OK_BUT.TabIndex = 4
        Me.OK_BUT.Text = "OK"
        Me.OK_BUT.UseVisualStyleBackColor = True
        Me.OK_BUT.Name = "OK_BUT"
        '
        'CANC_BUT
        '
        Me.CANC_BUT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CANC_BUT.Location = New System.Drawing.Point(361, 372)
        Me.CANC_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.CANC_BUT.Size = New System.Drawing.Size(100, 28)
        Me.CANC_BUT.TabIndex = 5
        Me.CANC_BUT.Text = "Cancel"
        Me.CANC_BUT.UseVisualStyleBackColor = True
        Me.CANC_BUT.Name = "CANC_BUT"
        '
        'MODE_LAB
        '
        Me.MODE_LAB.AutoSize = True
        Me.MODE_LAB.Location = New System.Drawing.Point(12, 28)
        Me.MODE_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MODE_LAB.Size = New System.Drawing.Size(40, 17)
        Me.MODE_LAB.TabIndex = 0
        Me.MODE_LAB.Text = "Mode"
        Me.MODE_LAB.Name = "MODE_LAB"
        '
        'GPI_MODE
        '
        Me.GPI_MODE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GPI_MODE.FormattingEnabled = True
        Me.GPI_MODE.Location = New System.Drawing.Point(130, 24)
        Me.GPI_MODE.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_MODE.Size = New System.Drawing.Size(160, 24)
        Me.GPI_MODE.TabIndex = 1
        Me.GPI_MODE.Name = "GPI_MODE"
        '
        'TRIG_LAB
        '
        Me.TRIG_LAB.AutoSize = True
        Me.TRIG_LAB.Location = New System.Drawing.Point(12, 62)
        Me.TRIG_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TRIG_LAB.Size = New System.Drawing.Size(40, 17)
        Me.TRIG_LAB.TabIndex = 2
        Me.TRIG_LAB.Text = "Trigger"
        Me.TRIG_LAB.Name = "TRIG_LAB"
        '
        'GPI_TRIG
        '
        Me.GPI_TRIG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GPI_TRIG.FormattingEnabled = True
        Me.GPI_TRIG.Location = New System.Drawing.Point(130, 58)
        Me.GPI_TRIG.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_TRIG.Size = New System.Drawing.Size(160, 24)
        Me.GPI_TRIG.TabIndex = 3
        Me.GPI_TRIG.Name = "GPI_TRIG"
        '
        'DURATION_LAB
        '
        Me.DURATION_LAB.AutoSize = True
        Me.DURATION_LAB.Location = New System.Drawing.Point(12, 96)
        Me.DURATION_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DURATION_LAB.Size = New System.Drawing.Size(40, 17)
        Me.DURATION_LAB.TabIndex = 4
        Me.DURATION_LAB.Text = "Duration"
        Me.DURATION_LAB.Name = "DURATION_LAB"
        '
        'GPI_DURATION
        '
        Me.GPI_DURATION.Location = New System.Drawing.Point(130, 92)
        Me.GPI_DURATION.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_DURATION.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.GPI_DURATION.Size = New System.Drawing.Size(80, 22)
        Me.GPI_DURATION.TabIndex = 5
        Me.GPI_DURATION.Name = "GPI_DURATION"
        '
        'AUDIOLEN_LAB
        '
        Me.AUDIOLEN_LAB.AutoSize = True
        Me.AUDIOLEN_LAB.Location = New System.Drawing.Point(12, 130)
        Me.AUDIOLEN_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.AUDIOLEN_LAB.Size = New System.Drawing.Size(40, 17)
        Me.AUDIOLEN_LAB.TabIndex = 6
        Me.AUDIOLEN_LAB.Text = "Audio length"
        Me.AUDIOLEN_LAB.Name = "AUDIOLEN_LAB"
        '
        'GPI_AUDIOLEN
        '
        Me.GPI_AUDIOLEN.Location = New System.Drawing.Point(130, 126)
        Me.GPI_AUDIOLEN.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_AUDIOLEN.ReadOnly = True
        Me.GPI_AUDIOLEN.Size = New System.Drawing.Size(80, 22)
        Me.GPI_AUDIOLEN.TabIndex = 7
        Me.GPI_AUDIOLEN.Text = "0"
        Me.GPI_AUDIOLEN.Name = "GPI_AUDIOLEN"
        '
        'PE_NAME_LAB
        '
        Me.PE_NAME_LAB.AutoSize = True
        Me.PE_NAME_LAB.Location = New System.Drawing.Point(14, 30)
        Me.PE_NAME_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PE_NAME_LAB.Size = New System.Drawing.Size(40, 17)
        Me.PE_NAME_LAB.TabIndex = 0
        Me.PE_NAME_LAB.Text = "Name"
        Me.PE_NAME_LAB.Name = "PE_NAME_LAB"
        '
        'PE_NAME
        '
        Me.PE_NAME.Location = New System.Drawing.Point(181, 26)
        Me.PE_NAME.Margin = New System.Windows.Forms.Padding(4)
        Me.PE_NAME.MaxLength = 10
        Me.PE_NAME.Size = New System.Drawing.Size(183, 22)
        Me.PE_NAME.TabIndex = 1
        Me.PE_NAME.Name = "PE_NAME"
        '
        'LOOP_PAN
        '
        Me.LOOP_PAN.Controls.Add(Me.PLAYLOOP_0)
        Me.LOOP_PAN.Controls.Add(Me.PLAYTIME)
        Me.LOOP_PAN.Controls.Add(Me.PLAY_TIMES)
        Me.LOOP_PAN.Controls.Add(Me.TIMES_LAB)
        Me.LOOP_PAN.Location = New System.Drawing.Point(8, 58)
        Me.LOOP_PAN.Margin = New System.Windows.Forms.Padding(4)
        Me.LOOP_PAN.Size = New System.Drawing.Size(356, 37)
        Me.LOOP_PAN.TabIndex = 2
        Me.LOOP_PAN.Name = "LOOP_PAN"
        '
        'DEF_DEST_LAB
        '
        Me.DEF_DEST_LAB.AutoSize = True
        Me.DEF_DEST_LAB.Location = New System.Drawing.Point(14, 108)
        Me.DEF_DEST_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.DEF_DEST_LAB.Size = New System.Drawing.Size(40, 17)
        Me.DEF_DEST_LAB.TabIndex = 3
        Me.DEF_DEST_LAB.Text = "Destination"
        Me.DEF_DEST_LAB.Name = "DEF_DEST_LAB"
        '
        'DEF_DEST_LIST
        '
        Me.DEF_DEST_LIST.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DEF_DEST_LIST.FormattingEnabled = True
        Me.DEF_DEST_LIST.Location = New System.Drawing.Point(181, 104)
        Me.DEF_DEST_LIST.Margin = New System.Windows.Forms.Padding(4)
        Me.DEF_DEST_LIST.Size = New System.Drawing.Size(183, 24)
        Me.DEF_DEST_LIST.TabIndex = 4
        Me.DEF_DEST_LIST.Name = "DEF_DEST_LIST"
        '
        'PLAYLOOP_0
        '
        Me.PLAYLOOP_0.AutoSize = True
        Me.PLAYLOOP_0.Location = New System.Drawing.Point(9, 5)
        Me.PLAYLOOP_0.Margin = New System.Windows.Forms.Padding(4)
        Me.PLAYLOOP_0.Size = New System.Drawing.Size(63, 21)
        Me.PLAYLOOP_0.TabIndex = 0
        Me.PLAYLOOP_0.Text = "cyclic"
        Me.PLAYLOOP_0.UseVisualStyleBackColor = True
        Me.PLAYLOOP_0.Name = "PLAYLOOP_0"
        '
        'PLAYTIME
        '
        Me.PLAYTIME.AutoSize = True
        Me.PLAYTIME.Checked = True
        Me.PLAYTIME.Location = New System.Drawing.Point(173, 4)
        Me.PLAYTIME.Margin = New System.Windows.Forms.Padding(4)
        Me.PLAYTIME.Size = New System.Drawing.Size(70, 21)
        Me.PLAYTIME.TabIndex = 1
        Me.PLAYTIME.TabStop = True
        Me.PLAYTIME.Text = "repeat"
        Me.PLAYTIME.UseVisualStyleBackColor = True
        Me.PLAYTIME.Name = "PLAYTIME"
        '
        'PLAY_TIMES
        '
        Me.PLAY_TIMES.Location = New System.Drawing.Point(243, 4)
        Me.PLAY_TIMES.Margin = New System.Windows.Forms.Padding(4)
        Me.PLAY_TIMES.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PLAY_TIMES.Size = New System.Drawing.Size(64, 22)
        Me.PLAY_TIMES.TabIndex = 2
        Me.PLAY_TIMES.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PLAY_TIMES.Name = "PLAY_TIMES"
        '
        'TIMES_LAB
        '
        Me.TIMES_LAB.AutoSize = True
        Me.TIMES_LAB.Location = New System.Drawing.Point(306, 9)
        Me.TIMES_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TIMES_LAB.Size = New System.Drawing.Size(40, 17)
        Me.TIMES_LAB.TabIndex = 3
        Me.TIMES_LAB.Text = "times"
        Me.TIMES_LAB.Name = "TIMES_LAB"
        '
        'AUDIO_0
        '
        Me.AUDIO_0.FormattingEnabled = True
        Me.AUDIO_0.ItemHeight = 16
        Me.AUDIO_0.Location = New System.Drawing.Point(20, 23)
        Me.AUDIO_0.Margin = New System.Windows.Forms.Padding(4)
        Me.AUDIO_0.Size = New System.Drawing.Size(159, 116)
        Me.AUDIO_0.TabIndex = 0
        Me.AUDIO_0.Name = "AUDIO_0"
        '
        'AUDIO_1
        '
        Me.AUDIO_1.FormattingEnabled = True
        Me.AUDIO_1.ItemHeight = 16
        Me.AUDIO_1.Location = New System.Drawing.Point(196, 23)
        Me.AUDIO_1.Margin = New System.Windows.Forms.Padding(4)
        Me.AUDIO_1.Size = New System.Drawing.Size(159, 116)
        Me.AUDIO_1.TabIndex = 1
        Me.AUDIO_1.Name = "AUDIO_1"
        '
        'AUDIO_2
        '
        Me.AUDIO_2.FormattingEnabled = True
        Me.AUDIO_2.ItemHeight = 16
        Me.AUDIO_2.Location = New System.Drawing.Point(372, 23)
        Me.AUDIO_2.Margin = New System.Windows.Forms.Padding(4)
        Me.AUDIO_2.Size = New System.Drawing.Size(159, 116)
        Me.AUDIO_2.TabIndex = 2
        Me.AUDIO_2.Name = "AUDIO_2"
        '
        'INFO_AUDIO_0
        '
        Me.INFO_AUDIO_0.Enabled = False
        Me.INFO_AUDIO_0.Location = New System.Drawing.Point(20, 148)
        Me.INFO_AUDIO_0.Margin = New System.Windows.Forms.Padding(4)
        Me.INFO_AUDIO_0.Size = New System.Drawing.Size(160, 28)
        Me.INFO_AUDIO_0.TabIndex = 3
        Me.INFO_AUDIO_0.Text = "Choose..."
        Me.INFO_AUDIO_0.UseVisualStyleBackColor = True
        Me.INFO_AUDIO_0.Name = "INFO_AUDIO_0"
        '
        'INFO_AUDIO_1
        '
        Me.INFO_AUDIO_1.Enabled = False
        Me.INFO_AUDIO_1.Location = New System.Drawing.Point(196, 148)
        Me.INFO_AUDIO_1.Margin = New System.Windows.Forms.Padding(4)
        Me.INFO_AUDIO_1.Size = New System.Drawing.Size(160, 28)
        Me.INFO_AUDIO_1.TabIndex = 4
        Me.INFO_AUDIO_1.Text = "Choose..."
        Me.INFO_AUDIO_1.UseVisualStyleBackColor = True
        Me.INFO_AUDIO_1.Name = "INFO_AUDIO_1"
        '
        'INFO_AUDIO_2
        '
        Me.INFO_AUDIO_2.Enabled = False
        Me.INFO_AUDIO_2.Location = New System.Drawing.Point(372, 148)
        Me.INFO_AUDIO_2.Margin = New System.Windows.Forms.Padding(4)
        Me.INFO_AUDIO_2.Size = New System.Drawing.Size(160, 28)
        Me.INFO_AUDIO_2.TabIndex = 5
        Me.INFO_AUDIO_2.Text = "Choose..."
        Me.INFO_AUDIO_2.UseVisualStyleBackColor = True
        Me.INFO_AUDIO_2.Name = "INFO_AUDIO_2"
        '
        'GPI_PTY_0
        '
        Me.GPI_PTY_0.AutoSize = True
        Me.GPI_PTY_0.Enabled = False
        Me.GPI_PTY_0.Location = New System.Drawing.Point(8, 17)
        Me.GPI_PTY_0.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_PTY_0.Size = New System.Drawing.Size(37, 21)
        Me.GPI_PTY_0.TabIndex = 0
        Me.GPI_PTY_0.TabStop = True
        Me.GPI_PTY_0.Text = "0"
        Me.GPI_PTY_0.UseVisualStyleBackColor = True
        Me.GPI_PTY_0.Name = "GPI_PTY_0"
        '
        'GPI_PTY_1
        '
        Me.GPI_PTY_1.AutoSize = True
        Me.GPI_PTY_1.Location = New System.Drawing.Point(8, 41)
        Me.GPI_PTY_1.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_PTY_1.Size = New System.Drawing.Size(37, 21)
        Me.GPI_PTY_1.TabIndex = 1
        Me.GPI_PTY_1.TabStop = True
        Me.GPI_PTY_1.Text = "1"
        Me.GPI_PTY_1.UseVisualStyleBackColor = True
        Me.GPI_PTY_1.Name = "GPI_PTY_1"
        '
        'GPI_PTY_2
        '
        Me.GPI_PTY_2.AutoSize = True
        Me.GPI_PTY_2.Location = New System.Drawing.Point(8, 65)
        Me.GPI_PTY_2.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_PTY_2.Size = New System.Drawing.Size(37, 21)
        Me.GPI_PTY_2.TabIndex = 2
        Me.GPI_PTY_2.TabStop = True
        Me.GPI_PTY_2.Text = "2"
        Me.GPI_PTY_2.UseVisualStyleBackColor = True
        Me.GPI_PTY_2.Name = "GPI_PTY_2"
        '
        'GPI_PTY_3
        '
        Me.GPI_PTY_3.AutoSize = True
        Me.GPI_PTY_3.Location = New System.Drawing.Point(8, 89)
        Me.GPI_PTY_3.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_PTY_3.Size = New System.Drawing.Size(37, 21)
        Me.GPI_PTY_3.TabIndex = 3
        Me.GPI_PTY_3.TabStop = True
        Me.GPI_PTY_3.Text = "3"
        Me.GPI_PTY_3.UseVisualStyleBackColor = True
        Me.GPI_PTY_3.Name = "GPI_PTY_3"
        '
        'GPI_PTY_4
        '
        Me.GPI_PTY_4.AutoSize = True
        Me.GPI_PTY_4.Location = New System.Drawing.Point(8, 113)
        Me.GPI_PTY_4.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_PTY_4.Size = New System.Drawing.Size(37, 21)
        Me.GPI_PTY_4.TabIndex = 4
        Me.GPI_PTY_4.TabStop = True
        Me.GPI_PTY_4.Text = "4"
        Me.GPI_PTY_4.UseVisualStyleBackColor = True
        Me.GPI_PTY_4.Name = "GPI_PTY_4"
        '
        'GPI_PTY_5
        '
        Me.GPI_PTY_5.AutoSize = True
        Me.GPI_PTY_5.Location = New System.Drawing.Point(8, 137)
        Me.GPI_PTY_5.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_PTY_5.Size = New System.Drawing.Size(37, 21)
        Me.GPI_PTY_5.TabIndex = 5
        Me.GPI_PTY_5.TabStop = True
        Me.GPI_PTY_5.Text = "5"
        Me.GPI_PTY_5.UseVisualStyleBackColor = True
        Me.GPI_PTY_5.Name = "GPI_PTY_5"
        '
        'GPI_PTY_6
        '
        Me.GPI_PTY_6.AutoSize = True
        Me.GPI_PTY_6.Location = New System.Drawing.Point(60, 41)
        Me.GPI_PTY_6.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_PTY_6.Size = New System.Drawing.Size(37, 21)
        Me.GPI_PTY_6.TabIndex = 6
        Me.GPI_PTY_6.TabStop = True
        Me.GPI_PTY_6.Text = "6"
        Me.GPI_PTY_6.UseVisualStyleBackColor = True
        Me.GPI_PTY_6.Name = "GPI_PTY_6"
        '
        'GPI_PTY_7
        '
        Me.GPI_PTY_7.AutoSize = True
        Me.GPI_PTY_7.Location = New System.Drawing.Point(60, 65)
        Me.GPI_PTY_7.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_PTY_7.Size = New System.Drawing.Size(37, 21)
        Me.GPI_PTY_7.TabIndex = 7
        Me.GPI_PTY_7.TabStop = True
        Me.GPI_PTY_7.Text = "7"
        Me.GPI_PTY_7.UseVisualStyleBackColor = True
        Me.GPI_PTY_7.Name = "GPI_PTY_7"
        '
        'GPI_PTY_8
        '
        Me.GPI_PTY_8.AutoSize = True
        Me.GPI_PTY_8.Location = New System.Drawing.Point(60, 89)
        Me.GPI_PTY_8.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_PTY_8.Size = New System.Drawing.Size(37, 21)
        Me.GPI_PTY_8.TabIndex = 8
        Me.GPI_PTY_8.TabStop = True
        Me.GPI_PTY_8.Text = "8"
        Me.GPI_PTY_8.UseVisualStyleBackColor = True
        Me.GPI_PTY_8.Name = "GPI_PTY_8"
        '
        'GPI_PTY_9
        '
        Me.GPI_PTY_9.AutoSize = True
        Me.GPI_PTY_9.Location = New System.Drawing.Point(60, 113)
        Me.GPI_PTY_9.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_PTY_9.Size = New System.Drawing.Size(37, 21)
        Me.GPI_PTY_9.TabIndex = 9
        Me.GPI_PTY_9.TabStop = True
        Me.GPI_PTY_9.Text = "9"
        Me.GPI_PTY_9.UseVisualStyleBackColor = True
        Me.GPI_PTY_9.Name = "GPI_PTY_9"
        '
        'GPI_PTY_10
        '
        Me.GPI_PTY_10.AutoSize = True
        Me.GPI_PTY_10.Location = New System.Drawing.Point(60, 137)
        Me.GPI_PTY_10.Margin = New System.Windows.Forms.Padding(4)
        Me.GPI_PTY_10.Size = New System.Drawing.Size(45, 21)
        Me.GPI_PTY_10.TabIndex = 10
        Me.GPI_PTY_10.TabStop = True
        Me.GPI_PTY_10.Text = "10"
        Me.GPI_PTY_10.UseVisualStyleBackColor = True
        Me.GPI_PTY_10.Name = "GPI_PTY_10"
        '
        'GPI_CONFIG
        '
        Me.AcceptButton = Me.OK_BUT
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CANC_BUT
        Me.ClientSize = New System.Drawing.Size(712, 412)
        Me.Controls.Add(Me.GPI_GRP)
        Me.Controls.Add(Me.GEN_SND)
        Me.Controls.Add(Me.AUDIOSEQ_GRP)
        Me.Controls.Add(Me.PTY_GRP)
        Me.Controls.Add(Me.OK_BUT)
        Me.Controls.Add(Me.CANC_BUT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "GPI_CONFIG"
        Me.Text = "Input"
        Me.GPI_GRP.ResumeLayout(False)
        Me.GPI_GRP.PerformLayout()
        Me.GEN_SND.ResumeLayout(False)
        Me.GEN_SND.PerformLayout()
        Me.AUDIOSEQ_GRP.ResumeLayout(False)
        Me.AUDIOSEQ_GRP.PerformLayout()
        Me.PTY_GRP.ResumeLayout(False)
        Me.PTY_GRP.PerformLayout()
        Me.LOOP_PAN.ResumeLayout(False)
        Me.LOOP_PAN.PerformLayout()
        CType(Me.GPI_DURATION, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PLAY_TIMES, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GPI_GRP As System.Windows.Forms.GroupBox
    Friend WithEvents GEN_SND As System.Windows.Forms.GroupBox
    Friend WithEvents AUDIOSEQ_GRP As System.Windows.Forms.GroupBox
    Friend WithEvents PTY_GRP As System.Windows.Forms.GroupBox
    Friend WithEvents OK_BUT As System.Windows.Forms.Button
    Friend WithEvents CANC_BUT As System.Windows.Forms.Button
    Friend WithEvents MODE_LAB As System.Windows.Forms.Label
    Friend WithEvents GPI_MODE As System.Windows.Forms.ComboBox
    Friend WithEvents TRIG_LAB As System.Windows.Forms.Label
    Friend WithEvents GPI_TRIG As System.Windows.Forms.ComboBox
    Friend WithEvents DURATION_LAB As System.Windows.Forms.Label
    Friend WithEvents GPI_DURATION As System.Windows.Forms.NumericUpDown
    Friend WithEvents AUDIOLEN_LAB As System.Windows.Forms.Label
    Friend WithEvents GPI_AUDIOLEN As System.Windows.Forms.TextBox
    Friend WithEvents PE_NAME_LAB As System.Windows.Forms.Label
    Friend WithEvents PE_NAME As System.Windows.Forms.TextBox
    Friend WithEvents LOOP_PAN As System.Windows.Forms.Panel
    Friend WithEvents DEF_DEST_LAB As System.Windows.Forms.Label
    Friend WithEvents DEF_DEST_LIST As System.Windows.Forms.ComboBox
    Friend WithEvents PLAYLOOP_0 As System.Windows.Forms.RadioButton
    Friend WithEvents PLAYTIME As System.Windows.Forms.RadioButton
    Friend WithEvents PLAY_TIMES As System.Windows.Forms.NumericUpDown
    Friend WithEvents TIMES_LAB As System.Windows.Forms.Label
    Friend WithEvents AUDIO_0 As System.Windows.Forms.ListBox
    Friend WithEvents AUDIO_1 As System.Windows.Forms.ListBox
    Friend WithEvents AUDIO_2 As System.Windows.Forms.ListBox
    Friend WithEvents INFO_AUDIO_0 As System.Windows.Forms.Button
    Friend WithEvents INFO_AUDIO_1 As System.Windows.Forms.Button
    Friend WithEvents INFO_AUDIO_2 As System.Windows.Forms.Button
    Friend WithEvents GPI_PTY_0 As System.Windows.Forms.RadioButton
    Friend WithEvents GPI_PTY_1 As System.Windows.Forms.RadioButton
    Friend WithEvents GPI_PTY_2 As System.Windows.Forms.RadioButton
    Friend WithEvents GPI_PTY_3 As System.Windows.Forms.RadioButton
    Friend WithEvents GPI_PTY_4 As System.Windows.Forms.RadioButton
    Friend WithEvents GPI_PTY_5 As System.Windows.Forms.RadioButton
    Friend WithEvents GPI_PTY_6 As System.Windows.Forms.RadioButton
    Friend WithEvents GPI_PTY_7 As System.Windows.Forms.RadioButton
    Friend WithEvents GPI_PTY_8 As System.Windows.Forms.RadioButton
    Friend WithEvents GPI_PTY_9 As System.Windows.Forms.RadioButton
    Friend WithEvents GPI_PTY_10 As System.Windows.Forms.RadioButton
End Class
