<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MANUAL_MSG_CONFIG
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MMSG_NAME_Z2 = New System.Windows.Forms.TextBox()
        Me.MMSG_BUTT_3 = New System.Windows.Forms.Button()
        Me.EN_MMSG_Z2 = New System.Windows.Forms.CheckBox()
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MMSG_NAME_Z1 = New System.Windows.Forms.TextBox()
        Me.MMSG_BUTT_2 = New System.Windows.Forms.Button()
        Me.CANC_BUT = New System.Windows.Forms.Button()
        Me.EN_MMSG_Z1 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MMSG_NAME_SD2 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.MMSG_BUTT_1 = New System.Windows.Forms.Button()
        Me.EN_MMSG_SD2 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MMSG_NAME_SD1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.MMSG_BUTT_0 = New System.Windows.Forms.Button()
        Me.EN_MMSG_SD1 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.NoStopTime = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LowPowerTestTime = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LowPowerTestPeriod = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NoStopTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.LowPowerTestTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LowPowerTestPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MMSG_NAME_Z2
        '
        Me.MMSG_NAME_Z2.Enabled = False
        Me.MMSG_NAME_Z2.Location = New System.Drawing.Point(110, 70)
        Me.MMSG_NAME_Z2.Name = "MMSG_NAME_Z2"
        Me.MMSG_NAME_Z2.ReadOnly = True
        Me.MMSG_NAME_Z2.Size = New System.Drawing.Size(230, 22)
        Me.MMSG_NAME_Z2.TabIndex = 14
        '
        'MMSG_BUTT_3
        '
        Me.MMSG_BUTT_3.Enabled = False
        Me.MMSG_BUTT_3.Location = New System.Drawing.Point(359, 60)
        Me.MMSG_BUTT_3.Name = "MMSG_BUTT_3"
        Me.MMSG_BUTT_3.Size = New System.Drawing.Size(127, 32)
        Me.MMSG_BUTT_3.TabIndex = 13
        Me.MMSG_BUTT_3.Text = "Configure"
        Me.MMSG_BUTT_3.UseVisualStyleBackColor = True
        '
        'EN_MMSG_Z2
        '
        Me.EN_MMSG_Z2.AutoSize = True
        Me.EN_MMSG_Z2.Location = New System.Drawing.Point(19, 75)
        Me.EN_MMSG_Z2.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_MMSG_Z2.Name = "EN_MMSG_Z2"
        Me.EN_MMSG_Z2.Size = New System.Drawing.Size(18, 17)
        Me.EN_MMSG_Z2.TabIndex = 0
        Me.EN_MMSG_Z2.TabStop = False
        Me.EN_MMSG_Z2.UseVisualStyleBackColor = True
        '
        'OK_BUT
        '
        Me.OK_BUT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OK_BUT.Location = New System.Drawing.Point(132, 448)
        Me.OK_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(113, 30)
        Me.OK_BUT.TabIndex = 27
        Me.OK_BUT.Text = "OK"
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(44, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 17)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "MSG 2"
        '
        'MMSG_NAME_Z1
        '
        Me.MMSG_NAME_Z1.BackColor = System.Drawing.SystemColors.Control
        Me.MMSG_NAME_Z1.Enabled = False
        Me.MMSG_NAME_Z1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MMSG_NAME_Z1.Location = New System.Drawing.Point(110, 30)
        Me.MMSG_NAME_Z1.Name = "MMSG_NAME_Z1"
        Me.MMSG_NAME_Z1.ReadOnly = True
        Me.MMSG_NAME_Z1.Size = New System.Drawing.Size(230, 22)
        Me.MMSG_NAME_Z1.TabIndex = 10
        '
        'MMSG_BUTT_2
        '
        Me.MMSG_BUTT_2.Enabled = False
        Me.MMSG_BUTT_2.Location = New System.Drawing.Point(359, 20)
        Me.MMSG_BUTT_2.Name = "MMSG_BUTT_2"
        Me.MMSG_BUTT_2.Size = New System.Drawing.Size(127, 32)
        Me.MMSG_BUTT_2.TabIndex = 9
        Me.MMSG_BUTT_2.Text = "Configure"
        Me.MMSG_BUTT_2.UseVisualStyleBackColor = True
        '
        'CANC_BUT
        '
        Me.CANC_BUT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CANC_BUT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CANC_BUT.Location = New System.Drawing.Point(253, 448)
        Me.CANC_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.CANC_BUT.Name = "CANC_BUT"
        Me.CANC_BUT.Size = New System.Drawing.Size(113, 30)
        Me.CANC_BUT.TabIndex = 28
        Me.CANC_BUT.Text = "Cancel"
        Me.CANC_BUT.UseVisualStyleBackColor = True
        '
        'EN_MMSG_Z1
        '
        Me.EN_MMSG_Z1.AutoSize = True
        Me.EN_MMSG_Z1.Location = New System.Drawing.Point(19, 35)
        Me.EN_MMSG_Z1.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_MMSG_Z1.Name = "EN_MMSG_Z1"
        Me.EN_MMSG_Z1.Size = New System.Drawing.Size(18, 17)
        Me.EN_MMSG_Z1.TabIndex = 0
        Me.EN_MMSG_Z1.TabStop = False
        Me.EN_MMSG_Z1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(44, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "MSG 1"
        '
        'MMSG_NAME_SD2
        '
        Me.MMSG_NAME_SD2.Enabled = False
        Me.MMSG_NAME_SD2.Location = New System.Drawing.Point(110, 70)
        Me.MMSG_NAME_SD2.Name = "MMSG_NAME_SD2"
        Me.MMSG_NAME_SD2.ReadOnly = True
        Me.MMSG_NAME_SD2.Size = New System.Drawing.Size(230, 22)
        Me.MMSG_NAME_SD2.TabIndex = 14
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.MMSG_NAME_Z2)
        Me.GroupBox2.Controls.Add(Me.MMSG_BUTT_3)
        Me.GroupBox2.Controls.Add(Me.EN_MMSG_Z2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.MMSG_NAME_Z1)
        Me.GroupBox2.Controls.Add(Me.MMSG_BUTT_2)
        Me.GroupBox2.Controls.Add(Me.EN_MMSG_Z1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 143)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(504, 125)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "MZA Zone Message"
        '
        'MMSG_BUTT_1
        '
        Me.MMSG_BUTT_1.Enabled = False
        Me.MMSG_BUTT_1.Location = New System.Drawing.Point(359, 60)
        Me.MMSG_BUTT_1.Name = "MMSG_BUTT_1"
        Me.MMSG_BUTT_1.Size = New System.Drawing.Size(127, 32)
        Me.MMSG_BUTT_1.TabIndex = 13
        Me.MMSG_BUTT_1.Text = "Configure"
        Me.MMSG_BUTT_1.UseVisualStyleBackColor = True
        '
        'EN_MMSG_SD2
        '
        Me.EN_MMSG_SD2.AutoSize = True
        Me.EN_MMSG_SD2.Location = New System.Drawing.Point(19, 75)
        Me.EN_MMSG_SD2.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_MMSG_SD2.Name = "EN_MMSG_SD2"
        Me.EN_MMSG_SD2.Size = New System.Drawing.Size(18, 17)
        Me.EN_MMSG_SD2.TabIndex = 12
        Me.EN_MMSG_SD2.TabStop = False
        Me.EN_MMSG_SD2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(44, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "MSG 2"
        '
        'MMSG_NAME_SD1
        '
        Me.MMSG_NAME_SD1.Enabled = False
        Me.MMSG_NAME_SD1.Location = New System.Drawing.Point(110, 30)
        Me.MMSG_NAME_SD1.Name = "MMSG_NAME_SD1"
        Me.MMSG_NAME_SD1.ReadOnly = True
        Me.MMSG_NAME_SD1.Size = New System.Drawing.Size(230, 22)
        Me.MMSG_NAME_SD1.TabIndex = 10
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.MMSG_NAME_SD2)
        Me.GroupBox1.Controls.Add(Me.MMSG_BUTT_1)
        Me.GroupBox1.Controls.Add(Me.EN_MMSG_SD2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.MMSG_NAME_SD1)
        Me.GroupBox1.Controls.Add(Me.MMSG_BUTT_0)
        Me.GroupBox1.Controls.Add(Me.EN_MMSG_SD1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(504, 125)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "EV6Z SD Message"
        '
        'MMSG_BUTT_0
        '
        Me.MMSG_BUTT_0.Enabled = False
        Me.MMSG_BUTT_0.Location = New System.Drawing.Point(359, 20)
        Me.MMSG_BUTT_0.Name = "MMSG_BUTT_0"
        Me.MMSG_BUTT_0.Size = New System.Drawing.Size(127, 32)
        Me.MMSG_BUTT_0.TabIndex = 9
        Me.MMSG_BUTT_0.Text = "Configure"
        Me.MMSG_BUTT_0.UseVisualStyleBackColor = True
        '
        'EN_MMSG_SD1
        '
        Me.EN_MMSG_SD1.AutoSize = True
        Me.EN_MMSG_SD1.Location = New System.Drawing.Point(19, 35)
        Me.EN_MMSG_SD1.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_MMSG_SD1.Name = "EN_MMSG_SD1"
        Me.EN_MMSG_SD1.Size = New System.Drawing.Size(18, 17)
        Me.EN_MMSG_SD1.TabIndex = 8
        Me.EN_MMSG_SD1.TabStop = False
        Me.EN_MMSG_SD1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(44, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "MSG 1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.NoStopTime)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 286)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(503, 62)
        Me.GroupBox3.TabIndex = 29
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Manual Msg Settings"
        '
        'NoStopTime
        '
        Me.NoStopTime.Location = New System.Drawing.Point(19, 23)
        Me.NoStopTime.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.NoStopTime.Name = "NoStopTime"
        Me.NoStopTime.Size = New System.Drawing.Size(70, 22)
        Me.NoStopTime.TabIndex = 2
        Me.NoStopTime.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(95, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 17)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "No Stop Time [min]"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.LowPowerTestTime)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.LowPowerTestPeriod)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Enabled = False
        Me.GroupBox4.Location = New System.Drawing.Point(12, 354)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(502, 81)
        Me.GroupBox4.TabIndex = 30
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Low Power Settings"
        Me.GroupBox4.Visible = False
        '
        'LowPowerTestTime
        '
        Me.LowPowerTestTime.Location = New System.Drawing.Point(19, 51)
        Me.LowPowerTestTime.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.LowPowerTestTime.Name = "LowPowerTestTime"
        Me.LowPowerTestTime.Size = New System.Drawing.Size(70, 22)
        Me.LowPowerTestTime.TabIndex = 10
        Me.LowPowerTestTime.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(95, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(162, 17)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Low Power Test Time [s]"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LowPowerTestPeriod
        '
        Me.LowPowerTestPeriod.Location = New System.Drawing.Point(19, 23)
        Me.LowPowerTestPeriod.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.LowPowerTestPeriod.Name = "LowPowerTestPeriod"
        Me.LowPowerTestPeriod.Size = New System.Drawing.Size(70, 22)
        Me.LowPowerTestPeriod.TabIndex = 8
        Me.LowPowerTestPeriod.Value = New Decimal(New Integer() {93, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(95, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(172, 17)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Low Power Test Period [s]"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MANUAL_MSG_CONFIG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(530, 491)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.OK_BUT)
        Me.Controls.Add(Me.CANC_BUT)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "MANUAL_MSG_CONFIG"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.NoStopTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.LowPowerTestTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LowPowerTestPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MMSG_NAME_Z2 As System.Windows.Forms.TextBox
    Friend WithEvents MMSG_BUTT_3 As System.Windows.Forms.Button
    Friend WithEvents EN_MMSG_Z2 As System.Windows.Forms.CheckBox
    Friend WithEvents OK_BUT As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MMSG_NAME_Z1 As System.Windows.Forms.TextBox
    Friend WithEvents MMSG_BUTT_2 As System.Windows.Forms.Button
    Friend WithEvents CANC_BUT As System.Windows.Forms.Button
    Friend WithEvents EN_MMSG_Z1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MMSG_NAME_SD2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents MMSG_BUTT_1 As System.Windows.Forms.Button
    Friend WithEvents EN_MMSG_SD2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MMSG_NAME_SD1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents MMSG_BUTT_0 As System.Windows.Forms.Button
    Friend WithEvents EN_MMSG_SD1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents NoStopTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LowPowerTestTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LowPowerTestPeriod As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
