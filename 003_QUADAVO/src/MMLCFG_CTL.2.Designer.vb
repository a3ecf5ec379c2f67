<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MMLCFG_CTL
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
        Me.GRP_INFO = New System.Windows.Forms.GroupBox()
        Me.MML_ZAC_LAB = New System.Windows.Forms.Label()
        Me.MML_NAME = New System.Windows.Forms.TextBox()
        Me.ZAC_NAME_LAB = New System.Windows.Forms.Label()
        Me.MML_BUS = New System.Windows.Forms.TextBox()
        Me.ZAC_BUS_LAB = New System.Windows.Forms.Label()
        Me.CANC_BUT = New System.Windows.Forms.Button()
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.GruppoControlli = New System.Windows.Forms.GroupBox()
        Me.EN_MVL = New System.Windows.Forms.CheckBox()
        Me.INTEGRITA_CTRL = New System.Windows.Forms.CheckBox()
        Me.GruppoVolume = New System.Windows.Forms.GroupBox()
        Me.VOLUME_LAB = New System.Windows.Forms.Label()
        Me.MUTE_LAB = New System.Windows.Forms.Label()
        Me.VOL_NUM = New System.Windows.Forms.NumericUpDown()
        Me.MUTE_VOL = New System.Windows.Forms.CheckBox()
        Me.OUT_VOL = New System.Windows.Forms.TrackBar()
        Me.GruppoEqualizzazione = New System.Windows.Forms.GroupBox()
        Me.EQ_VOL_PAN = New EQ_VOL_CFG()
        Me.GRP_INFO.SuspendLayout()
        Me.GruppoControlli.SuspendLayout()
        Me.GruppoVolume.SuspendLayout()
        CType(Me.VOL_NUM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OUT_VOL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GruppoEqualizzazione.SuspendLayout()
        Me.SuspendLayout()
        '
        'GRP_INFO
        '
        Me.GRP_INFO.Controls.Add(Me.MML_ZAC_LAB)
        Me.GRP_INFO.Controls.Add(Me.MML_NAME)
        Me.GRP_INFO.Controls.Add(Me.ZAC_NAME_LAB)
        Me.GRP_INFO.Controls.Add(Me.MML_BUS)
        Me.GRP_INFO.Controls.Add(Me.ZAC_BUS_LAB)
        Me.GRP_INFO.Location = New System.Drawing.Point(4, 4)
        Me.GRP_INFO.Margin = New System.Windows.Forms.Padding(4)
        Me.GRP_INFO.Name = "GRP_INFO"
        Me.GRP_INFO.Padding = New System.Windows.Forms.Padding(4)
        Me.GRP_INFO.Size = New System.Drawing.Size(355, 95)
        Me.GRP_INFO.TabIndex = 22
        Me.GRP_INFO.TabStop = False
        Me.GRP_INFO.Text = "Info"
        '
        'MML_ZAC_LAB
        '
        Me.MML_ZAC_LAB.AutoSize = True
        Me.MML_ZAC_LAB.Location = New System.Drawing.Point(9, 70)
        Me.MML_ZAC_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MML_ZAC_LAB.Name = "MML_ZAC_LAB"
        Me.MML_ZAC_LAB.Size = New System.Drawing.Size(81, 17)
        Me.MML_ZAC_LAB.TabIndex = 6
        Me.MML_ZAC_LAB.Text = "Linked ZAC"
        '
        'MML_NAME
        '
        Me.MML_NAME.Location = New System.Drawing.Point(177, 44)
        Me.MML_NAME.Margin = New System.Windows.Forms.Padding(4)
        Me.MML_NAME.Name = "MML_NAME"
        Me.MML_NAME.Size = New System.Drawing.Size(160, 22)
        Me.MML_NAME.TabIndex = 5
        '
        'ZAC_NAME_LAB
        '
        Me.ZAC_NAME_LAB.AutoSize = True
        Me.ZAC_NAME_LAB.Location = New System.Drawing.Point(173, 23)
        Me.ZAC_NAME_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ZAC_NAME_LAB.Name = "ZAC_NAME_LAB"
        Me.ZAC_NAME_LAB.Size = New System.Drawing.Size(80, 17)
        Me.ZAC_NAME_LAB.TabIndex = 4
        Me.ZAC_NAME_LAB.Text = "Zone name"
        '
        'MML_BUS
        '
        Me.MML_BUS.Enabled = False
        Me.MML_BUS.Location = New System.Drawing.Point(12, 44)
        Me.MML_BUS.Margin = New System.Windows.Forms.Padding(4)
        Me.MML_BUS.Name = "MML_BUS"
        Me.MML_BUS.Size = New System.Drawing.Size(148, 22)
        Me.MML_BUS.TabIndex = 3
        '
        'ZAC_BUS_LAB
        '
        Me.ZAC_BUS_LAB.AutoSize = True
        Me.ZAC_BUS_LAB.Location = New System.Drawing.Point(8, 25)
        Me.ZAC_BUS_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ZAC_BUS_LAB.Name = "ZAC_BUS_LAB"
        Me.ZAC_BUS_LAB.Size = New System.Drawing.Size(115, 17)
        Me.ZAC_BUS_LAB.TabIndex = 2
        Me.ZAC_BUS_LAB.Text = "Phisical address:"
        '
        'CANC_BUT
        '
        Me.CANC_BUT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CANC_BUT.Location = New System.Drawing.Point(302, 364)
        Me.CANC_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.CANC_BUT.Name = "CANC_BUT"
        Me.CANC_BUT.Size = New System.Drawing.Size(113, 30)
        Me.CANC_BUT.TabIndex = 24
        Me.CANC_BUT.Text = "Cancel"
        Me.CANC_BUT.UseVisualStyleBackColor = True
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(161, 364)
        Me.OK_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(113, 30)
        Me.OK_BUT.TabIndex = 23
        Me.OK_BUT.Text = "OK"
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'GruppoControlli
        '
        Me.GruppoControlli.Controls.Add(Me.EN_MVL)
        Me.GruppoControlli.Controls.Add(Me.INTEGRITA_CTRL)
        Me.GruppoControlli.Location = New System.Drawing.Point(367, 4)
        Me.GruppoControlli.Margin = New System.Windows.Forms.Padding(4)
        Me.GruppoControlli.Name = "GruppoControlli"
        Me.GruppoControlli.Padding = New System.Windows.Forms.Padding(4)
        Me.GruppoControlli.Size = New System.Drawing.Size(211, 95)
        Me.GruppoControlli.TabIndex = 25
        Me.GruppoControlli.TabStop = False
        Me.GruppoControlli.Text = "Controlli"
        '
        'EN_MVL
        '
        Me.EN_MVL.AutoSize = True
        Me.EN_MVL.Location = New System.Drawing.Point(8, 25)
        Me.EN_MVL.Margin = New System.Windows.Forms.Padding(4)
        Me.EN_MVL.Name = "EN_MVL"
        Me.EN_MVL.Size = New System.Drawing.Size(100, 21)
        Me.EN_MVL.TabIndex = 45
        Me.EN_MVL.Text = "Abilita MVL"
        Me.EN_MVL.UseVisualStyleBackColor = True
        '
        'INTEGRITA_CTRL
        '
        Me.INTEGRITA_CTRL.AutoSize = True
        Me.INTEGRITA_CTRL.Location = New System.Drawing.Point(8, 54)
        Me.INTEGRITA_CTRL.Margin = New System.Windows.Forms.Padding(4)
        Me.INTEGRITA_CTRL.Name = "INTEGRITA_CTRL"
        Me.INTEGRITA_CTRL.Size = New System.Drawing.Size(141, 21)
        Me.INTEGRITA_CTRL.TabIndex = 44
        Me.INTEGRITA_CTRL.Text = "Controllo Integrità"
        Me.INTEGRITA_CTRL.UseVisualStyleBackColor = True
        '
        'GruppoVolume
        '
        Me.GruppoVolume.Controls.Add(Me.VOLUME_LAB)
        Me.GruppoVolume.Controls.Add(Me.MUTE_LAB)
        Me.GruppoVolume.Controls.Add(Me.VOL_NUM)
        Me.GruppoVolume.Controls.Add(Me.MUTE_VOL)
        Me.GruppoVolume.Controls.Add(Me.OUT_VOL)
        Me.GruppoVolume.Location = New System.Drawing.Point(367, 107)
        Me.GruppoVolume.Margin = New System.Windows.Forms.Padding(4)
        Me.GruppoVolume.Name = "GruppoVolume"
        Me.GruppoVolume.Padding = New System.Windows.Forms.Padding(4)
        Me.GruppoVolume.Size = New System.Drawing.Size(211, 231)
        Me.GruppoVolume.TabIndex = 37
        Me.GruppoVolume.TabStop = False
        Me.GruppoVolume.Text = "Volume in Uscita"
        '
        'VOLUME_LAB
        '
        Me.VOLUME_LAB.AutoSize = True
        Me.VOLUME_LAB.Location = New System.Drawing.Point(77, 35)
        Me.VOLUME_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.VOLUME_LAB.Name = "VOLUME_LAB"
        Me.VOLUME_LAB.Size = New System.Drawing.Size(55, 17)
        Me.VOLUME_LAB.TabIndex = 13
        Me.VOLUME_LAB.Text = "Volume"
        '
        'MUTE_LAB
        '
        Me.MUTE_LAB.AutoSize = True
        Me.MUTE_LAB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MUTE_LAB.Location = New System.Drawing.Point(72, 192)
        Me.MUTE_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MUTE_LAB.Name = "MUTE_LAB"
        Me.MUTE_LAB.Size = New System.Drawing.Size(51, 17)
        Me.MUTE_LAB.TabIndex = 27
        Me.MUTE_LAB.Text = "MUTE"
        Me.MUTE_LAB.Visible = False
        '
        'VOL_NUM
        '
        Me.VOL_NUM.Location = New System.Drawing.Point(75, 192)
        Me.VOL_NUM.Margin = New System.Windows.Forms.Padding(4)
        Me.VOL_NUM.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.VOL_NUM.Minimum = New Decimal(New Integer() {72, 0, 0, -2147483648})
        Me.VOL_NUM.Name = "VOL_NUM"
        Me.VOL_NUM.Size = New System.Drawing.Size(57, 22)
        Me.VOL_NUM.TabIndex = 25
        '
        'MUTE_VOL
        '
        Me.MUTE_VOL.AutoSize = True
        Me.MUTE_VOL.Location = New System.Drawing.Point(140, 192)
        Me.MUTE_VOL.Margin = New System.Windows.Forms.Padding(4)
        Me.MUTE_VOL.Name = "MUTE_VOL"
        Me.MUTE_VOL.Size = New System.Drawing.Size(61, 21)
        Me.MUTE_VOL.TabIndex = 26
        Me.MUTE_VOL.Text = "Mute"
        Me.MUTE_VOL.UseVisualStyleBackColor = True
        '
        'OUT_VOL
        '
        Me.OUT_VOL.Location = New System.Drawing.Point(80, 46)
        Me.OUT_VOL.Margin = New System.Windows.Forms.Padding(4)
        Me.OUT_VOL.Maximum = 14
        Me.OUT_VOL.Name = "OUT_VOL"
        Me.OUT_VOL.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.OUT_VOL.Size = New System.Drawing.Size(56, 149)
        Me.OUT_VOL.TabIndex = 24
        '
        'GruppoEqualizzazione
        '
        Me.GruppoEqualizzazione.Controls.Add(Me.EQ_VOL_PAN)
        Me.GruppoEqualizzazione.Location = New System.Drawing.Point(4, 107)
        Me.GruppoEqualizzazione.Margin = New System.Windows.Forms.Padding(4)
        Me.GruppoEqualizzazione.Name = "GruppoEqualizzazione"
        Me.GruppoEqualizzazione.Padding = New System.Windows.Forms.Padding(4)
        Me.GruppoEqualizzazione.Size = New System.Drawing.Size(355, 231)
        Me.GruppoEqualizzazione.TabIndex = 40
        Me.GruppoEqualizzazione.TabStop = False
        Me.GruppoEqualizzazione.Text = "Equalizzazione in Uscita"
        '
        'EQ_VOL_PAN
        '
        Me.EQ_VOL_PAN.Location = New System.Drawing.Point(19, 23)
        Me.EQ_VOL_PAN.Margin = New System.Windows.Forms.Padding(5)
        Me.EQ_VOL_PAN.Name = "EQ_VOL_PAN"
        Me.EQ_VOL_PAN.Size = New System.Drawing.Size(291, 204)
        Me.EQ_VOL_PAN.TabIndex = 21
        '
        'MMLCFG_CTL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GruppoEqualizzazione)
        Me.Controls.Add(Me.GruppoVolume)
        Me.Controls.Add(Me.GruppoControlli)
        Me.Controls.Add(Me.CANC_BUT)
        Me.Controls.Add(Me.OK_BUT)
        Me.Controls.Add(Me.GRP_INFO)
        Me.Name = "MMLCFG_CTL"
        Me.Size = New System.Drawing.Size(595, 409)
        Me.GRP_INFO.ResumeLayout(False)
        Me.GRP_INFO.PerformLayout()
        Me.GruppoControlli.ResumeLayout(False)
        Me.GruppoControlli.PerformLayout()
        Me.GruppoVolume.ResumeLayout(False)
        Me.GruppoVolume.PerformLayout()
        CType(Me.VOL_NUM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OUT_VOL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GruppoEqualizzazione.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
