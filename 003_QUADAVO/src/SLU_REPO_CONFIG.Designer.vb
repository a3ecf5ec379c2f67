<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SLU_REPO_CONFIG
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TBoxDim = New System.Windows.Forms.TextBox()
        Me.TBoxFc = New System.Windows.Forms.TextBox()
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
        Me.SD_GRP.Controls.Add(Me.impexp_bar)
        Me.SD_GRP.Controls.Add(Me.DEL_FILE_BUT)
        Me.SD_GRP.Controls.Add(Me.ADD_FILE_BUT)
        Me.SD_GRP.Controls.Add(Me.FILE_LIST)
        Me.SD_GRP.Controls.Add(Me.SD_IMG)
        Me.SD_GRP.Location = New System.Drawing.Point(16, 15)
        Me.SD_GRP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SD_GRP.Name = "SD_GRP"
        Me.SD_GRP.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SD_GRP.Size = New System.Drawing.Size(545, 446)
        Me.SD_GRP.TabIndex = 0
        Me.SD_GRP.TabStop = False
        Me.SD_GRP.Text = "General"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(420, 385)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Play"
        '
        'OPEN_BUT
        '
        Me.OPEN_BUT.BackgroundImage = My.Resources.Resources.btnPLAY
        Me.OPEN_BUT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.OPEN_BUT.Location = New System.Drawing.Point(407, 325)
        Me.OPEN_BUT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.OPEN_BUT.Name = "OPEN_BUT"
        Me.OPEN_BUT.Size = New System.Drawing.Size(100, 57)
        Me.OPEN_BUT.TabIndex = 8
        Me.OPEN_BUT.UseVisualStyleBackColor = True
        '
        'impexp_bar
        '
        Me.impexp_bar.Location = New System.Drawing.Point(9, 415)
        Me.impexp_bar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.impexp_bar.Name = "impexp_bar"
        Me.impexp_bar.Size = New System.Drawing.Size(497, 23)
        Me.impexp_bar.TabIndex = 7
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
        Me.FILE_LIST.Size = New System.Drawing.Size(379, 388)
        Me.FILE_LIST.Sorted = True
        Me.FILE_LIST.TabIndex = 1
        '
        'SD_IMG
        '
        Me.SD_IMG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SD_IMG.Image = CType(resources.GetObject("SD_IMG.Image"), System.Drawing.Image)
        Me.SD_IMG.Location = New System.Drawing.Point(397, 23)
        Me.SD_IMG.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SD_IMG.Name = "SD_IMG"
        Me.SD_IMG.Size = New System.Drawing.Size(139, 127)
        Me.SD_IMG.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.SD_IMG.TabIndex = 0
        Me.SD_IMG.TabStop = False
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(157, 468)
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
        Me.CANC_BUT.Location = New System.Drawing.Point(305, 468)
        Me.CANC_BUT.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CANC_BUT.Name = "CANC_BUT"
        Me.CANC_BUT.Size = New System.Drawing.Size(100, 28)
        Me.CANC_BUT.TabIndex = 2
        Me.CANC_BUT.Text = "Cancel"
        Me.CANC_BUT.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(480, 296)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 17)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Hz"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(480, 268)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 17)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "KB"
        '
        'TBoxDim
        '
        Me.TBoxDim.Location = New System.Drawing.Point(407, 265)
        Me.TBoxDim.Name = "TBoxDim"
        Me.TBoxDim.ReadOnly = True
        Me.TBoxDim.Size = New System.Drawing.Size(70, 22)
        Me.TBoxDim.TabIndex = 17
        Me.TBoxDim.Text = "0"
        '
        'TBoxFc
        '
        Me.TBoxFc.Location = New System.Drawing.Point(407, 293)
        Me.TBoxFc.Name = "TBoxFc"
        Me.TBoxFc.ReadOnly = True
        Me.TBoxFc.Size = New System.Drawing.Size(70, 22)
        Me.TBoxFc.TabIndex = 16
        Me.TBoxFc.Text = "0"
        '
        'SLU_REPO_CONFIG
        '
        Me.AcceptButton = Me.OK_BUT
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CANC_BUT
        Me.ClientSize = New System.Drawing.Size(577, 511)
        Me.Controls.Add(Me.CANC_BUT)
        Me.Controls.Add(Me.OK_BUT)
        Me.Controls.Add(Me.SD_GRP)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MinimizeBox = False
        Me.Name = "SLU_REPO_CONFIG"
        Me.Text = "Audio messages configuration"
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
    Friend WithEvents OPEN_BUT As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBoxDim As System.Windows.Forms.TextBox
    Friend WithEvents TBoxFc As System.Windows.Forms.TextBox
End Class
