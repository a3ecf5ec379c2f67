Partial Class INFOCFG_CTL
#Region "Windows Form Designer generated code"
    Inherits System.Windows.Forms.UserControl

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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.CANC_BUT = New System.Windows.Forms.Button()
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.INFOCLIENT = New System.Windows.Forms.GroupBox()
        Me.CLIENTDATA = New System.Windows.Forms.TextBox()
        Me.CLIENTDATA_LAB = New System.Windows.Forms.Label()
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
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.INFOCLIENT.SuspendLayout()
        Me.INFO_PROJECT.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.QUADAVO.My.Resources.Resources.SA1000
        Me.PictureBox1.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(192, 169)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'CANC_BUT
        '
        Me.CANC_BUT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CANC_BUT.Location = New System.Drawing.Point(399, 384)
        Me.CANC_BUT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CANC_BUT.Name = "CANC_BUT"
        Me.CANC_BUT.Size = New System.Drawing.Size(100, 28)
        Me.CANC_BUT.TabIndex = 9
        Me.CANC_BUT.UseVisualStyleBackColor = True
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(189, 384)
        Me.OK_BUT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(100, 28)
        Me.OK_BUT.TabIndex = 8
        Me.OK_BUT.Text = "OK"
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'INFOCLIENT
        '
        Me.INFOCLIENT.Controls.Add(Me.CLIENTDATA)
        Me.INFOCLIENT.Controls.Add(Me.CLIENTDATA_LAB)
        Me.INFOCLIENT.Location = New System.Drawing.Point(4, 180)
        Me.INFOCLIENT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.INFOCLIENT.Name = "INFOCLIENT"
        Me.INFOCLIENT.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.INFOCLIENT.Size = New System.Drawing.Size(684, 197)
        Me.INFOCLIENT.TabIndex = 7
        Me.INFOCLIENT.TabStop = False
        '
        'CLIENTDATA
        '
        Me.CLIENTDATA.Location = New System.Drawing.Point(20, 55)
        Me.CLIENTDATA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CLIENTDATA.Multiline = True
        Me.CLIENTDATA.Name = "CLIENTDATA"
        Me.CLIENTDATA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CLIENTDATA.Size = New System.Drawing.Size(645, 112)
        Me.CLIENTDATA.TabIndex = 1
        '
        'CLIENTDATA_LAB
        '
        Me.CLIENTDATA_LAB.AutoSize = True
        Me.CLIENTDATA_LAB.Location = New System.Drawing.Point(20, 36)
        Me.CLIENTDATA_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CLIENTDATA_LAB.Name = "CLIENTDATA_LAB"
        Me.CLIENTDATA_LAB.Size = New System.Drawing.Size(0, 17)
        Me.CLIENTDATA_LAB.TabIndex = 0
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
        Me.INFO_PROJECT.Location = New System.Drawing.Point(204, 4)
        Me.INFO_PROJECT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.INFO_PROJECT.Name = "INFO_PROJECT"
        Me.INFO_PROJECT.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.INFO_PROJECT.Size = New System.Drawing.Size(484, 169)
        Me.INFO_PROJECT.TabIndex = 6
        Me.INFO_PROJECT.TabStop = False
        '
        'PROJ_DATE
        '
        Me.PROJ_DATE.Location = New System.Drawing.Point(171, 94)
        Me.PROJ_DATE.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PROJ_DATE.Name = "PROJ_DATE"
        Me.PROJ_DATE.Size = New System.Drawing.Size(295, 22)
        Me.PROJ_DATE.TabIndex = 10
        '
        'PWD_LAB
        '
        Me.PWD_LAB.AutoSize = True
        Me.PWD_LAB.Location = New System.Drawing.Point(92, 137)
        Me.PWD_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PWD_LAB.Name = "PWD_LAB"
        Me.PWD_LAB.Size = New System.Drawing.Size(73, 17)
        Me.PWD_LAB.TabIndex = 9
        Me.PWD_LAB.Text = "Password:"
        '
        'PROJPWD
        '
        Me.PROJPWD.Location = New System.Drawing.Point(171, 132)
        Me.PROJPWD.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PROJPWD.Name = "PROJPWD"
        Me.PROJPWD.Size = New System.Drawing.Size(295, 22)
        Me.PROJPWD.TabIndex = 8
        '
        'PROJNUM_LAB
        '
        Me.PROJNUM_LAB.AutoSize = True
        Me.PROJNUM_LAB.Location = New System.Drawing.Point(13, 137)
        Me.PROJNUM_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PROJNUM_LAB.Name = "PROJNUM_LAB"
        Me.PROJNUM_LAB.Size = New System.Drawing.Size(0, 17)
        Me.PROJNUM_LAB.TabIndex = 6
        '
        'PROJDATE_LAB
        '
        Me.PROJDATE_LAB.AutoSize = True
        Me.PROJDATE_LAB.Location = New System.Drawing.Point(119, 97)
        Me.PROJDATE_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PROJDATE_LAB.Name = "PROJDATE_LAB"
        Me.PROJDATE_LAB.Size = New System.Drawing.Size(0, 17)
        Me.PROJDATE_LAB.TabIndex = 5
        '
        'PROJAUTH_LAB
        '
        Me.PROJAUTH_LAB.AutoSize = True
        Me.PROJAUTH_LAB.Location = New System.Drawing.Point(108, 62)
        Me.PROJAUTH_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PROJAUTH_LAB.Name = "PROJAUTH_LAB"
        Me.PROJAUTH_LAB.Size = New System.Drawing.Size(0, 17)
        Me.PROJAUTH_LAB.TabIndex = 3
        '
        'PROJAUTH
        '
        Me.PROJAUTH.Location = New System.Drawing.Point(171, 62)
        Me.PROJAUTH.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PROJAUTH.Name = "PROJAUTH"
        Me.PROJAUTH.Size = New System.Drawing.Size(295, 22)
        Me.PROJAUTH.TabIndex = 2
        '
        'PROJNAME_LAB
        '
        Me.PROJNAME_LAB.AutoSize = True
        Me.PROJNAME_LAB.Location = New System.Drawing.Point(56, 33)
        Me.PROJNAME_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PROJNAME_LAB.Name = "PROJNAME_LAB"
        Me.PROJNAME_LAB.Size = New System.Drawing.Size(0, 17)
        Me.PROJNAME_LAB.TabIndex = 1
        '
        'PROJNAME
        '
        Me.PROJNAME.Location = New System.Drawing.Point(171, 30)
        Me.PROJNAME.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PROJNAME.Name = "PROJNAME"
        Me.PROJNAME.Size = New System.Drawing.Size(295, 22)
        Me.PROJNAME.TabIndex = 0
        '
        'INFOCFG_CTL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.CANC_BUT)
        Me.Controls.Add(Me.OK_BUT)
        Me.Controls.Add(Me.INFOCLIENT)
        Me.Controls.Add(Me.INFO_PROJECT)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "INFOCFG_CTL"
        Me.Size = New System.Drawing.Size(697, 420)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.INFOCLIENT.ResumeLayout(False)
        Me.INFOCLIENT.PerformLayout()
        Me.INFO_PROJECT.ResumeLayout(False)
        Me.INFO_PROJECT.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CANC_BUT As System.Windows.Forms.Button
    Friend WithEvents OK_BUT As System.Windows.Forms.Button
    Friend WithEvents INFOCLIENT As System.Windows.Forms.GroupBox
    Friend WithEvents CLIENTDATA As System.Windows.Forms.TextBox
    Friend WithEvents CLIENTDATA_LAB As System.Windows.Forms.Label
    Friend WithEvents INFO_PROJECT As System.Windows.Forms.GroupBox
    Friend WithEvents PROJ_DATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents PWD_LAB As System.Windows.Forms.Label
    Friend WithEvents PROJPWD As System.Windows.Forms.TextBox
    Friend WithEvents PROJNUM_LAB As System.Windows.Forms.Label
    Friend WithEvents PROJDATE_LAB As System.Windows.Forms.Label
    Friend WithEvents PROJAUTH_LAB As System.Windows.Forms.Label
    Friend WithEvents PROJAUTH As System.Windows.Forms.TextBox
    Friend WithEvents PROJNAME_LAB As System.Windows.Forms.Label
    Friend WithEvents PROJNAME As System.Windows.Forms.TextBox

#End Region
End Class
