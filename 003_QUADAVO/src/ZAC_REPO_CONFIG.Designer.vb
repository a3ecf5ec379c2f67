<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZAC_REPO_CONFIG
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SD_GRP = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OPEN_BUT = New System.Windows.Forms.Button()
        Me.DEL_FILE_BUT = New System.Windows.Forms.Button()
        Me.ADD_FILE_BUT = New System.Windows.Forms.Button()
        Me.FILE_LIST = New System.Windows.Forms.ListBox()
        Me.SD_IMG = New System.Windows.Forms.PictureBox()
        Me.impexp_bar = New System.Windows.Forms.ProgressBar()
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.CANC_BUT = New System.Windows.Forms.Button()
        Me.TBoxFc = New System.Windows.Forms.TextBox()
        Me.TBoxDim = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SD_GRP.SuspendLayout()
        CType(Me.SD_IMG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SD_GRP
        '
        Me.SD_GRP.Controls.Add(Me.Label3)
        Me.SD_GRP.Controls.Add(Me.Label2)
        Me.SD_GRP.Controls.Add(Me.TBoxDim)
        Me.SD_GRP.Controls.Add(Me.TBoxFc)
        Me.SD_GRP.Controls.Add(Me.Label1)
        Me.SD_GRP.Controls.Add(Me.OPEN_BUT)
        Me.SD_GRP.Controls.Add(Me.DEL_FILE_BUT)
        Me.SD_GRP.Controls.Add(Me.ADD_FILE_BUT)
        Me.SD_GRP.Controls.Add(Me.FILE_LIST)
        Me.SD_GRP.Controls.Add(Me.SD_IMG)
        Me.SD_GRP.Location = New System.Drawing.Point(16, 15)
        Me.SD_GRP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SD_GRP.Name = "SD_GRP"
        Me.SD_GRP.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SD_GRP.Size = New System.Drawing.Size(545, 386)
        Me.SD_GRP.TabIndex = 0
        Me.SD_GRP.TabStop = False
        Me.SD_GRP.Text = "General"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(421, 362)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 17)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Play"
        '
        'OPEN_BUT
        '
        Me.OPEN_BUT.BackgroundImage = My.Resources.Resources.btnPLAY
        Me.OPEN_BUT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.OPEN_BUT.Location = New System.Drawing.Point(407, 302)
        Me.OPEN_BUT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.OPEN_BUT.Name = "OPEN_BUT"
        Me.OPEN_BUT.Size = New System.Drawing.Size(100, 57)
        Me.OPEN_BUT.TabIndex = 10
        Me.OPEN_BUT.UseVisualStyleBackColor = True
        '
        'DEL_FILE_BUT
        '
        Me.DEL_FILE_BUT.Enabled = False
        Me.DEL_FILE_BUT.Location = New System.Drawing.Point(407, 194)
        Me.DEL_FILE_BUT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DEL_FILE_BUT.Name = "DEL_FILE_BUT"
        Me.DEL_FILE_BUT.Size = New System.Drawing.Size(100, 28)
        Me.DEL_FILE_BUT.TabIndex = 4
        Me.DEL_FILE_BUT.Text = "Remove"
        Me.DEL_FILE_BUT.UseVisualStyleBackColor = True
        '
        'ADD_FILE_BUT
        '
        Me.ADD_FILE_BUT.Location = New System.Drawing.Point(407, 159)
        Me.ADD_FILE_BUT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ADD_FILE_BUT.Name = "ADD_FILE_BUT"
        Me.ADD_FILE_BUT.Size = New System.Drawing.Size(100, 28)
        Me.ADD_FILE_BUT.TabIndex = 2
        Me.ADD_FILE_BUT.Text = "Add"
        Me.ADD_FILE_BUT.UseVisualStyleBackColor = True
        '
        'FILE_LIST
        '
        Me.FILE_LIST.FormattingEnabled = True
        Me.FILE_LIST.ItemHeight = 16
        Me.FILE_LIST.Location = New System.Drawing.Point(9, 23)
        Me.FILE_LIST.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FILE_LIST.Name = "FILE_LIST"
        Me.FILE_LIST.Size = New System.Drawing.Size(379, 356)
        Me.FILE_LIST.Sorted = True
        Me.FILE_LIST.TabIndex = 1
        '
        'SD_IMG
        '
        Me.SD_IMG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SD_IMG.Image = My.Resources.Resources.zacREPO
        Me.SD_IMG.Location = New System.Drawing.Point(397, 23)
        Me.SD_IMG.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SD_IMG.Name = "SD_IMG"
        Me.SD_IMG.Size = New System.Drawing.Size(139, 127)
        Me.SD_IMG.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.SD_IMG.TabIndex = 0
        Me.SD_IMG.TabStop = False
        '
        'impexp_bar
        '
        Me.impexp_bar.Location = New System.Drawing.Point(25, 409)
        Me.impexp_bar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.impexp_bar.Name = "impexp_bar"
        Me.impexp_bar.Size = New System.Drawing.Size(497, 23)
        Me.impexp_bar.TabIndex = 7
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(156, 453)
        Me.OK_BUT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(100, 28)
        Me.OK_BUT.TabIndex = 1
        Me.OK_BUT.Text = "Ok"
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'CANC_BUT
        '
        Me.CANC_BUT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CANC_BUT.Location = New System.Drawing.Point(304, 453)
        Me.CANC_BUT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CANC_BUT.Name = "CANC_BUT"
        Me.CANC_BUT.Size = New System.Drawing.Size(100, 28)
        Me.CANC_BUT.TabIndex = 2
        Me.CANC_BUT.Text = "Cancel"
        Me.CANC_BUT.UseVisualStyleBackColor = True
        '
        'TBoxFc
        '
        Me.TBoxFc.Location = New System.Drawing.Point(407, 273)
        Me.TBoxFc.Name = "TBoxFc"
        Me.TBoxFc.ReadOnly = True
        Me.TBoxFc.Size = New System.Drawing.Size(70, 22)
        Me.TBoxFc.TabIndex = 12
        Me.TBoxFc.Text = "0"
        '
        'TBoxDim
        '
        Me.TBoxDim.Location = New System.Drawing.Point(407, 245)
        Me.TBoxDim.Name = "TBoxDim"
        Me.TBoxDim.ReadOnly = True
        Me.TBoxDim.Size = New System.Drawing.Size(70, 22)
        Me.TBoxDim.TabIndex = 13
        Me.TBoxDim.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(480, 248)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 17)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "KB"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(480, 276)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 17)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Hz"
        '
        'ZAC_REPO_CONFIG
        '
        Me.AcceptButton = Me.OK_BUT
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CANC_BUT
        Me.ClientSize = New System.Drawing.Size(577, 496)
        Me.Controls.Add(Me.impexp_bar)
        Me.Controls.Add(Me.CANC_BUT)
        Me.Controls.Add(Me.OK_BUT)
        Me.Controls.Add(Me.SD_GRP)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MinimizeBox = False
        Me.Name = "ZAC_REPO_CONFIG"
        Me.Text = "ZAC messages configuration"
        Me.SD_GRP.ResumeLayout(False)
        Me.SD_GRP.PerformLayout()
        CType(Me.SD_IMG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SD_GRP As System.Windows.Forms.GroupBox
    Friend WithEvents SD_IMG As System.Windows.Forms.PictureBox
    Friend WithEvents FILE_LIST As System.Windows.Forms.ListBox
    Friend WithEvents DEL_FILE_BUT As System.Windows.Forms.Button
    Friend WithEvents ADD_FILE_BUT As System.Windows.Forms.Button
    Friend WithEvents OK_BUT As System.Windows.Forms.Button
    Friend WithEvents CANC_BUT As System.Windows.Forms.Button
    Friend WithEvents impexp_bar As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OPEN_BUT As System.Windows.Forms.Button
    Friend WithEvents TBoxFc As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBoxDim As System.Windows.Forms.TextBox
End Class
