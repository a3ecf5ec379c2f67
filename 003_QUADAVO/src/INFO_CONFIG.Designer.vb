<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class INFO_CONFIG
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
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.INFO_PROJECT = New System.Windows.Forms.GroupBox()
        Me.PROJ_DATE = New System.Windows.Forms.DateTimePicker()
        Me.PWD_LAB = New System.Windows.Forms.Label()
        Me.PROJPWD = New System.Windows.Forms.TextBox()
        Me.PROJNUM_LAB = New System.Windows.Forms.Label()
        Me.PROJDATE_LAB = New System.Windows.Forms.Label()
        Me.PROJAUTH_LAB = New System.Windows.Forms.Label()
        Me.PROJAUTH = New System.Windows.Forms.TextBox()
        Me.PROJNAME_LAB = New System.Windows.Forms.Label()
        Me.PROJNAME = New System.Windows.Forms.TextBox()
        Me.INFOCLIENT = New System.Windows.Forms.GroupBox()
        Me.CLIENTDATA = New System.Windows.Forms.TextBox()
        Me.CLIENTDATA_LAB = New System.Windows.Forms.Label()
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.CANC_BUT = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LabelSystem = New System.Windows.Forms.Label()
        Me.TextBoxSystem = New System.Windows.Forms.TextBox()
        Me.LabelUser = New System.Windows.Forms.Label()
        Me.TextBoxUser = New System.Windows.Forms.TextBox()
        Me.LabelFirmware = New System.Windows.Forms.Label()
        Me.TextBoxFirmware = New System.Windows.Forms.TextBox()
        Me.LabelSoftware = New System.Windows.Forms.Label()
        Me.TextBoxSoftware = New System.Windows.Forms.TextBox()
        Me.LabelSLT = New System.Windows.Forms.Label()
        Me.TextBoxSLT = New System.Windows.Forms.TextBox()
        Me.LabelUPS = New System.Windows.Forms.Label()
        Me.TextBoxUPS = New System.Windows.Forms.TextBox()
        Me.LabelAmplifier = New System.Windows.Forms.Label()
        Me.TextBoxAmplifier = New System.Windows.Forms.TextBox()
        Me.LabelNote = New System.Windows.Forms.Label()
        Me.TextBoxNote = New System.Windows.Forms.TextBox()
        Me.INFO_PROJECT.SuspendLayout()
        Me.INFOCLIENT.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'INFO_PROJECT
        '
        Me.INFO_PROJECT.Controls.Add(Me.PROJ_DATE)
        Me.INFO_PROJECT.Controls.Add(Me.PWD_LAB)
        Me.INFO_PROJECT.Controls.Add(Me.PROJPWD)
        Me.INFO_PROJECT.Controls.Add(Me.PROJNUM_LAB)
        Me.INFO_PROJECT.Controls.Add(Me.PROJDATE_LAB)
        Me.INFO_PROJECT.Controls.Add(Me.PROJAUTH_LAB)
        Me.INFO_PROJECT.Controls.Add(Me.PROJAUTH)
        Me.INFO_PROJECT.Controls.Add(Me.PROJNAME_LAB)
        Me.INFO_PROJECT.Controls.Add(Me.PROJNAME)
        Me.INFO_PROJECT.Location = New System.Drawing.Point(163, 13)
        Me.INFO_PROJECT.Name = "INFO_PROJECT"
        Me.INFO_PROJECT.Size = New System.Drawing.Size(363, 137)
        Me.INFO_PROJECT.TabIndex = 0
        Me.INFO_PROJECT.TabStop = False
        '
        'PROJ_DATE
        '
        Me.PROJ_DATE.Location = New System.Drawing.Point(128, 76)
        Me.PROJ_DATE.Name = "PROJ_DATE"
        Me.PROJ_DATE.Size = New System.Drawing.Size(222, 20)
        Me.PROJ_DATE.TabIndex = 10
        '
        'PWD_LAB
        '
        Me.PWD_LAB.AutoSize = True
        Me.PWD_LAB.Location = New System.Drawing.Point(68, 110)
        Me.PWD_LAB.Name = "PWD_LAB"
        Me.PWD_LAB.Size = New System.Drawing.Size(56, 13)
        Me.PWD_LAB.TabIndex = 9
        Me.PWD_LAB.Text = "Password:"
        '
        'PROJPWD
        '
        Me.PROJPWD.Location = New System.Drawing.Point(128, 107)
        Me.PROJPWD.Name = "PROJPWD"
        Me.PROJPWD.Size = New System.Drawing.Size(221, 20)
        Me.PROJPWD.TabIndex = 8
        '
        'PROJNUM_LAB
        '
        Me.PROJNUM_LAB.AutoSize = True
        Me.PROJNUM_LAB.Location = New System.Drawing.Point(10, 111)
        Me.PROJNUM_LAB.Name = "PROJNUM_LAB"
        Me.PROJNUM_LAB.Size = New System.Drawing.Size(0, 13)
        Me.PROJNUM_LAB.TabIndex = 6
        '
        'PROJDATE_LAB
        '
        Me.PROJDATE_LAB.AutoSize = True
        Me.PROJDATE_LAB.Location = New System.Drawing.Point(89, 79)
        Me.PROJDATE_LAB.Name = "PROJDATE_LAB"
        Me.PROJDATE_LAB.Size = New System.Drawing.Size(0, 13)
        Me.PROJDATE_LAB.TabIndex = 5
        '
        'PROJAUTH_LAB
        '
        Me.PROJAUTH_LAB.AutoSize = True
        Me.PROJAUTH_LAB.Location = New System.Drawing.Point(80, 52)
        Me.PROJAUTH_LAB.Name = "PROJAUTH_LAB"
        Me.PROJAUTH_LAB.Size = New System.Drawing.Size(0, 13)
        Me.PROJAUTH_LAB.TabIndex = 3
        '
        'PROJAUTH
        '
        Me.PROJAUTH.Location = New System.Drawing.Point(128, 50)
        Me.PROJAUTH.Name = "PROJAUTH"
        Me.PROJAUTH.Size = New System.Drawing.Size(222, 20)
        Me.PROJAUTH.TabIndex = 2
        '
        'PROJNAME_LAB
        '
        Me.PROJNAME_LAB.AutoSize = True
        Me.PROJNAME_LAB.Location = New System.Drawing.Point(42, 27)
        Me.PROJNAME_LAB.Name = "PROJNAME_LAB"
        Me.PROJNAME_LAB.Size = New System.Drawing.Size(0, 13)
        Me.PROJNAME_LAB.TabIndex = 1
        '
        'PROJNAME
        '
        Me.PROJNAME.Location = New System.Drawing.Point(128, 24)
        Me.PROJNAME.Name = "PROJNAME"
        Me.PROJNAME.Size = New System.Drawing.Size(222, 20)
        Me.PROJNAME.TabIndex = 0
        '
        'INFOCLIENT
        '
        Me.INFOCLIENT.Controls.Add(Me.CLIENTDATA)
        Me.INFOCLIENT.Controls.Add(Me.CLIENTDATA_LAB)
        Me.INFOCLIENT.Controls.Add(Me.TextBoxUser)
        Me.INFOCLIENT.Location = New System.Drawing.Point(13, 156)
        Me.INFOCLIENT.Name = "INFOCLIENT"
        Me.INFOCLIENT.Size = New System.Drawing.Size(513, 246)
        Me.INFOCLIENT.TabIndex = 1
        Me.INFOCLIENT.TabStop = False
        '
        'CLIENTDATA
        '
        Me.CLIENTDATA.Visible = False
        '
        'CLIENTDATA_LAB
        '
        Me.CLIENTDATA_LAB.Visible = False
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(152, 415)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(75, 23)
        Me.OK_BUT.TabIndex = 3
        Me.OK_BUT.Text = "OK"
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'CANC_BUT
        '
        Me.CANC_BUT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CANC_BUT.Location = New System.Drawing.Point(309, 415)
        Me.CANC_BUT.Name = "CANC_BUT"
        Me.CANC_BUT.Size = New System.Drawing.Size(75, 23)
        Me.CANC_BUT.TabIndex = 4
        Me.CANC_BUT.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.SA1000
        Me.PictureBox1.Location = New System.Drawing.Point(13, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(144, 137)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'LabelSystem
        '
        Me.LabelSystem.Location = New System.Drawing.Point(21, 187)
        Me.LabelSystem.Name = "LabelSystem"
        Me.LabelSystem.Size = New System.Drawing.Size(56, 13)
        Me.LabelSystem.TabIndex = 13
        Me.LabelSystem.Text = "-"
        '
        'TextBoxSystem
        '
        Me.TextBoxSystem.Location = New System.Drawing.Point(94, 184)
        Me.TextBoxSystem.Name = "TextBoxSystem"
        Me.TextBoxSystem.Size = New System.Drawing.Size(418, 20)
        Me.TextBoxSystem.TabIndex = 12
        '
        'LabelUser
        '
        Me.LabelUser.Location = New System.Drawing.Point(21, 213)
        Me.LabelUser.Name = "LabelUser"
        Me.LabelUser.Size = New System.Drawing.Size(56, 13)
        Me.LabelUser.TabIndex = 15
        Me.LabelUser.Text = "-"
        '
        'TextBoxUser
        '
        Me.TextBoxUser.Location = New System.Drawing.Point(81, 54)
        Me.TextBoxUser.Name = "TextBoxUser"
        Me.TextBoxUser.Size = New System.Drawing.Size(418, 20)
        Me.TextBoxUser.TabIndex = 14
        '
        'LabelFirmware
        '
        Me.LabelFirmware.Location = New System.Drawing.Point(21, 239)
        Me.LabelFirmware.Name = "LabelFirmware"
        Me.LabelFirmware.Size = New System.Drawing.Size(56, 13)
        Me.LabelFirmware.TabIndex = 17
        Me.LabelFirmware.Text = "Firmware"
        '
        'TextBoxFirmware
        '
        Me.TextBoxFirmware.Location = New System.Drawing.Point(94, 236)
        Me.TextBoxFirmware.Name = "TextBoxFirmware"
        Me.TextBoxFirmware.Size = New System.Drawing.Size(418, 20)
        Me.TextBoxFirmware.TabIndex = 16
        '
        'LabelSoftware
        '
        Me.LabelSoftware.Location = New System.Drawing.Point(21, 265)
        Me.LabelSoftware.Name = "LabelSoftware"
        Me.LabelSoftware.Size = New System.Drawing.Size(56, 13)
        Me.LabelSoftware.TabIndex = 19
        Me.LabelSoftware.Text = "Software"
        '
        'TextBoxSoftware
        '
        Me.TextBoxSoftware.Location = New System.Drawing.Point(94, 262)
        Me.TextBoxSoftware.Name = "TextBoxSoftware"
        Me.TextBoxSoftware.Size = New System.Drawing.Size(418, 20)
        Me.TextBoxSoftware.TabIndex = 18
        '
        'LabelSLT
        '
        Me.LabelSLT.Location = New System.Drawing.Point(21, 291)
        Me.LabelSLT.Name = "LabelSLT"
        Me.LabelSLT.Size = New System.Drawing.Size(56, 13)
        Me.LabelSLT.TabIndex = 21
        Me.LabelSLT.Text = "SLT"
        '
        'TextBoxSLT
        '
        Me.TextBoxSLT.Location = New System.Drawing.Point(94, 288)
        Me.TextBoxSLT.Name = "TextBoxSLT"
        Me.TextBoxSLT.Size = New System.Drawing.Size(418, 20)
        Me.TextBoxSLT.TabIndex = 20
        '
        'LabelUPS
        '
        Me.LabelUPS.Location = New System.Drawing.Point(21, 317)
        Me.LabelUPS.Name = "LabelUPS"
        Me.LabelUPS.Size = New System.Drawing.Size(56, 13)
        Me.LabelUPS.TabIndex = 23
        Me.LabelUPS.Text = "UPS"
        '
        'TextBoxUPS
        '
        Me.TextBoxUPS.Location = New System.Drawing.Point(94, 314)
        Me.TextBoxUPS.Name = "TextBoxUPS"
        Me.TextBoxUPS.Size = New System.Drawing.Size(418, 20)
        Me.TextBoxUPS.TabIndex = 22
        '
        'LabelAmplifier
        '
        Me.LabelAmplifier.Location = New System.Drawing.Point(21, 343)
        Me.LabelAmplifier.Name = "LabelAmplifier"
        Me.LabelAmplifier.Size = New System.Drawing.Size(67, 13)
        Me.LabelAmplifier.TabIndex = 25
        Me.LabelAmplifier.Text = "-"
        '
        'TextBoxAmplifier
        '
        Me.TextBoxAmplifier.Location = New System.Drawing.Point(94, 340)
        Me.TextBoxAmplifier.Name = "TextBoxAmplifier"
        Me.TextBoxAmplifier.Size = New System.Drawing.Size(418, 20)
        Me.TextBoxAmplifier.TabIndex = 24
        '
        'LabelNote
        '
        Me.LabelNote.Location = New System.Drawing.Point(21, 369)
        Me.LabelNote.Name = "LabelNote"
        Me.LabelNote.Size = New System.Drawing.Size(56, 13)
        Me.LabelNote.TabIndex = 27
        Me.LabelNote.Text = "Note"
        '
        'TextBoxNote
        '
        Me.TextBoxNote.Location = New System.Drawing.Point(94, 366)
        Me.TextBoxNote.Name = "TextBoxNote"
        Me.TextBoxNote.Size = New System.Drawing.Size(418, 20)
        Me.TextBoxNote.TabIndex = 26
        '
        'INFO_CONFIG
        '
        Me.AcceptButton = Me.OK_BUT
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CANC_BUT
        Me.ClientSize = New System.Drawing.Size(534, 446)
        Me.Controls.Add(Me.LabelNote)
        Me.Controls.Add(Me.TextBoxNote)
        Me.Controls.Add(Me.LabelAmplifier)
        Me.Controls.Add(Me.TextBoxAmplifier)
        Me.Controls.Add(Me.LabelUPS)
        Me.Controls.Add(Me.TextBoxUPS)
        Me.Controls.Add(Me.LabelSLT)
        Me.Controls.Add(Me.TextBoxSLT)
        Me.Controls.Add(Me.LabelSoftware)
        Me.Controls.Add(Me.TextBoxSoftware)
        Me.Controls.Add(Me.LabelFirmware)
        Me.Controls.Add(Me.TextBoxFirmware)
        Me.Controls.Add(Me.LabelUser)
        Me.Controls.Add(Me.LabelSystem)
        Me.Controls.Add(Me.TextBoxSystem)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.CANC_BUT)
        Me.Controls.Add(Me.OK_BUT)
        Me.Controls.Add(Me.INFOCLIENT)
        Me.Controls.Add(Me.INFO_PROJECT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "INFO_CONFIG"
        Me.INFO_PROJECT.ResumeLayout(False)
        Me.INFO_PROJECT.PerformLayout()
        Me.INFOCLIENT.ResumeLayout(False)
        Me.INFOCLIENT.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents INFO_PROJECT As System.Windows.Forms.GroupBox
    Friend WithEvents PROJDATE_LAB As System.Windows.Forms.Label
    Friend WithEvents PROJAUTH_LAB As System.Windows.Forms.Label
    Friend WithEvents PROJAUTH As System.Windows.Forms.TextBox
    Friend WithEvents PROJNAME_LAB As System.Windows.Forms.Label
    Friend WithEvents PROJNAME As System.Windows.Forms.TextBox
    Friend WithEvents PROJNUM_LAB As System.Windows.Forms.Label
    Friend WithEvents INFOCLIENT As System.Windows.Forms.GroupBox
    Friend WithEvents CLIENTDATA As System.Windows.Forms.TextBox
    Friend WithEvents CLIENTDATA_LAB As System.Windows.Forms.Label
    Friend WithEvents OK_BUT As System.Windows.Forms.Button
    Friend WithEvents CANC_BUT As System.Windows.Forms.Button
    Friend WithEvents PWD_LAB As System.Windows.Forms.Label
    Friend WithEvents PROJPWD As System.Windows.Forms.TextBox
    Friend WithEvents PROJ_DATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelSystem As System.Windows.Forms.Label
    Friend WithEvents TextBoxSystem As System.Windows.Forms.TextBox
    Friend WithEvents LabelUser As System.Windows.Forms.Label
    Friend WithEvents TextBoxUser As System.Windows.Forms.TextBox
    Friend WithEvents LabelFirmware As System.Windows.Forms.Label
    Friend WithEvents TextBoxFirmware As System.Windows.Forms.TextBox
    Friend WithEvents LabelSoftware As System.Windows.Forms.Label
    Friend WithEvents TextBoxSoftware As System.Windows.Forms.TextBox
    Friend WithEvents LabelSLT As System.Windows.Forms.Label
    Friend WithEvents TextBoxSLT As System.Windows.Forms.TextBox
    Friend WithEvents LabelUPS As System.Windows.Forms.Label
    Friend WithEvents TextBoxUPS As System.Windows.Forms.TextBox
    Friend WithEvents LabelAmplifier As System.Windows.Forms.Label
    Friend WithEvents TextBoxAmplifier As System.Windows.Forms.TextBox
    Friend WithEvents LabelNote As System.Windows.Forms.Label
    Friend WithEvents TextBoxNote As System.Windows.Forms.TextBox
End Class
