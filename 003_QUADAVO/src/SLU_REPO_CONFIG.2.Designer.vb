<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SLU_REPO_CONFIG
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SLU_REPO_CONFIG))
        Me.SD_GRP = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OPEN_BUT = New System.Windows.Forms.Button()
        Me.impexp_bar = New System.Windows.Forms.ProgressBar()
        Me.DEL_FILE_BUT = New System.Windows.Forms.Button()
        Me.ADD_FILE_BUT = New System.Windows.Forms.Button()
        Me.FILE_LIST = New System.Windows.Forms.ListBox()
        Me.SD_IMG = New System.Windows.Forms.PictureBox()
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.CANC_BUT = New System.Windows.Forms.Button()
        Me.SD_GRP.SuspendLayout()
        CType(Me.SD_IMG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SD_GRP
        '
        Me.SD_GRP.Controls.Add(Me.Label1)
        Me.SD_GRP.Controls.Add(Me.OPEN_BUT)
        Me.SD_GRP.Controls.Add(Me.impexp_bar)
        Me.SD_GRP.Controls.Add(Me.DEL_FILE_BUT)
        Me.SD_GRP.Controls.Add(Me.ADD_FILE_BUT)
        Me.SD_GRP.Controls.Add(Me.FILE_LIST)
        Me.SD_GRP.Controls.Add(Me.SD_IMG)
        Me.SD_GRP.Location = New System.Drawing.Point(12, 12)
        Me.SD_GRP.Name = "SD_GRP"
        Me.SD_GRP.Size = New System.Drawing.Size(409, 362)
        Me.SD_GRP.TabIndex = 0
        Me.SD_GRP.TabStop = False
        Me.SD_GRP.Text = "General"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(315, 313)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Play"
        '
        'OPEN_BUT
        '
        Me.OPEN_BUT.BackgroundImage = My.Resources.Resources.btnPLAY
        Me.OPEN_BUT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.OPEN_BUT.Location = New System.Drawing.Point(305, 264)
        Me.OPEN_BUT.Name = "OPEN_BUT"
        Me.OPEN_BUT.Size = New System.Drawing.Size(75, 46)
        Me.OPEN_BUT.TabIndex = 8
        Me.OPEN_BUT.UseVisualStyleBackColor = True
        '
        'impexp_bar
        '
        Me.impexp_bar.Location = New System.Drawing.Point(7, 337)
        Me.impexp_bar.Name = "impexp_bar"
        Me.impexp_bar.Size = New System.Drawing.Size(373, 19)
        Me.impexp_bar.TabIndex = 7
        '
        'DEL_FILE_BUT
        '
        Me.DEL_FILE_BUT.Enabled = False
        Me.DEL_FILE_BUT.Location = New System.Drawing.Point(305, 158)
        Me.DEL_FILE_BUT.Name = "DEL_FILE_BUT"
        Me.DEL_FILE_BUT.Size = New System.Drawing.Size(75, 23)
        Me.DEL_FILE_BUT.TabIndex = 4
        Me.DEL_FILE_BUT.Text = "Remove"
        Me.DEL_FILE_BUT.UseVisualStyleBackColor = True
        '
        'ADD_FILE_BUT
        '
        Me.ADD_FILE_BUT.Location = New System.Drawing.Point(305, 129)
        Me.ADD_FILE_BUT.Name = "ADD_FILE_BUT"
        Me.ADD_FILE_BUT.Size = New System.Drawing.Size(75, 23)
        Me.ADD_FILE_BUT.TabIndex = 2
        Me.ADD_FILE_BUT.Text = "Add"
        Me.ADD_FILE_BUT.UseVisualStyleBackColor = True
        '
        'FILE_LIST
        '
        Me.FILE_LIST.FormattingEnabled = True
        Me.FILE_LIST.Location = New System.Drawing.Point(7, 19)
        Me.FILE_LIST.Name = "FILE_LIST"
        Me.FILE_LIST.Size = New System.Drawing.Size(285, 316)
        Me.FILE_LIST.Sorted = True
        Me.FILE_LIST.TabIndex = 1
        '
        'SD_IMG
        '
        Me.SD_IMG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SD_IMG.Image = CType(resources.GetObject("SD_IMG.Image"), System.Drawing.Image)
        Me.SD_IMG.Location = New System.Drawing.Point(298, 19)
        Me.SD_IMG.Name = "SD_IMG"
        Me.SD_IMG.Size = New System.Drawing.Size(105, 104)
        Me.SD_IMG.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.SD_IMG.TabIndex = 0
        Me.SD_IMG.TabStop = False
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(118, 380)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(75, 23)
        Me.OK_BUT.TabIndex = 1
        Me.OK_BUT.Text = "Ok"
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'CANC_BUT
        '
        Me.CANC_BUT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CANC_BUT.Location = New System.Drawing.Point(229, 380)
        Me.CANC_BUT.Name = "CANC_BUT"
        Me.CANC_BUT.Size = New System.Drawing.Size(75, 23)
        Me.CANC_BUT.TabIndex = 2
        Me.CANC_BUT.Text = "Cancel"
        Me.CANC_BUT.UseVisualStyleBackColor = True
        '
        'SLU_REPO_CONFIG
        '
        Me.AcceptButton = Me.OK_BUT
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CANC_BUT
        Me.ClientSize = New System.Drawing.Size(433, 415)
        Me.Controls.Add(Me.CANC_BUT)
        Me.Controls.Add(Me.OK_BUT)
        Me.Controls.Add(Me.SD_GRP)
        Me.MinimizeBox = False
        Me.Name = "SLU_REPO_CONFIG"
        Me.Text = "Audio messages configuration"
        Me.SD_GRP.ResumeLayout(False)
        Me.SD_GRP.PerformLayout()
        CType(Me.SD_IMG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
