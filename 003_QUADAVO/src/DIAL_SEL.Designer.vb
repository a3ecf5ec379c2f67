Imports BEST_LIB

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DIAL_SEL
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
        Me.DEL_BUT = New System.Windows.Forms.Button()
        Me.EDIT_BUT = New System.Windows.Forms.Button()
        Me.PCTB1 = New System.Windows.Forms.PictureBox()
        Me.SEL_DATA = New System.Windows.Forms.GroupBox()
        Me.DEST_TEXT = New System.Windows.Forms.TextBox()
        Me.SEL_ID = New System.Windows.Forms.TextBox()
        Me.SEL_NUM_LAB = New System.Windows.Forms.Label()
        Me.GRP_MEMB_LAB = New System.Windows.Forms.Label()
        Me.SEL_LST = New System.Windows.Forms.ListBox()
        Me.NEW_BUT = New System.Windows.Forms.Button()
        Me.DIAL_DATA_OK = New System.Windows.Forms.Button()
        CType(Me.PCTB1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SEL_DATA.SuspendLayout()
        Me.SuspendLayout()
        '
        'DEL_BUT
        '
        Me.DEL_BUT.Location = New System.Drawing.Point(162, 97)
        Me.DEL_BUT.Name = "DEL_BUT"
        Me.DEL_BUT.Size = New System.Drawing.Size(75, 23)
        Me.DEL_BUT.TabIndex = 7
        Me.DEL_BUT.Text = GetMess(109)
        Me.DEL_BUT.UseVisualStyleBackColor = True
        '
        'EDIT_BUT
        '
        Me.EDIT_BUT.Location = New System.Drawing.Point(162, 68)
        Me.EDIT_BUT.Name = "EDIT_BUT"
        Me.EDIT_BUT.Size = New System.Drawing.Size(75, 23)
        Me.EDIT_BUT.TabIndex = 6
        Me.EDIT_BUT.Text = GetMess(106)
        Me.EDIT_BUT.UseVisualStyleBackColor = True
        '
        'PCTB1
        '
        Me.PCTB1.Image = My.Resources.Resources.btnDialer
        Me.PCTB1.Location = New System.Drawing.Point(280, 7)
        Me.PCTB1.Name = "PCTB1"
        Me.PCTB1.Size = New System.Drawing.Size(153, 122)
        Me.PCTB1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PCTB1.TabIndex = 5
        Me.PCTB1.TabStop = False
        '
        'SEL_DATA
        '
        Me.SEL_DATA.Controls.Add(Me.DEST_TEXT)
        Me.SEL_DATA.Controls.Add(Me.SEL_ID)
        Me.SEL_DATA.Controls.Add(Me.SEL_NUM_LAB)
        Me.SEL_DATA.Controls.Add(Me.GRP_MEMB_LAB)
        Me.SEL_DATA.Enabled = False
        Me.SEL_DATA.Location = New System.Drawing.Point(162, 126)
        Me.SEL_DATA.Name = "SEL_DATA"
        Me.SEL_DATA.Size = New System.Drawing.Size(271, 107)
        Me.SEL_DATA.TabIndex = 2
        Me.SEL_DATA.TabStop = False
        Me.SEL_DATA.Text = GetMess(118)
        '
        'DEST_TEXT
        '
        Me.DEST_TEXT.Location = New System.Drawing.Point(87, 61)
        Me.DEST_TEXT.Name = "DEST_TEXT"
        Me.DEST_TEXT.Size = New System.Drawing.Size(177, 20)
        Me.DEST_TEXT.TabIndex = 10
        '
        'SEL_ID
        '
        Me.SEL_ID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.SEL_ID.Enabled = False
        Me.SEL_ID.Location = New System.Drawing.Point(60, 22)
        Me.SEL_ID.MaxLength = 3
        Me.SEL_ID.Name = "SEL_ID"
        Me.SEL_ID.Size = New System.Drawing.Size(84, 20)
        Me.SEL_ID.TabIndex = 9
        '
        'SEL_NUM_LAB
        '
        Me.SEL_NUM_LAB.AutoSize = True
        Me.SEL_NUM_LAB.BackColor = System.Drawing.SystemColors.Control
        Me.SEL_NUM_LAB.Location = New System.Drawing.Point(10, 25)
        Me.SEL_NUM_LAB.Name = "SEL_NUM_LAB"
        Me.SEL_NUM_LAB.Size = New System.Drawing.Size(44, 13)
        Me.SEL_NUM_LAB.TabIndex = 8
        Me.SEL_NUM_LAB.Text = GetMess(115)
        '
        'GRP_MEMB_LAB
        '
        Me.GRP_MEMB_LAB.AutoSize = True
        Me.GRP_MEMB_LAB.Location = New System.Drawing.Point(10, 64)
        Me.GRP_MEMB_LAB.Name = "GRP_MEMB_LAB"
        Me.GRP_MEMB_LAB.Size = New System.Drawing.Size(71, 13)
        Me.GRP_MEMB_LAB.TabIndex = 6
        Me.GRP_MEMB_LAB.Text = GetMess(121) & ":"
        '
        'SEL_LST
        '
        Me.SEL_LST.FormattingEnabled = True
        Me.SEL_LST.Location = New System.Drawing.Point(12, 8)
        Me.SEL_LST.Name = "SEL_LST"
        Me.SEL_LST.Size = New System.Drawing.Size(144, 225)
        Me.SEL_LST.TabIndex = 0
        '
        'NEW_BUT
        '
        Me.NEW_BUT.Location = New System.Drawing.Point(162, 12)
        Me.NEW_BUT.Name = "NEW_BUT"
        Me.NEW_BUT.Size = New System.Drawing.Size(75, 23)
        Me.NEW_BUT.TabIndex = 0
        Me.NEW_BUT.Text = GetMess(112)
        Me.NEW_BUT.UseVisualStyleBackColor = True
        '
        'DIAL_DATA_OK
        '
        Me.DIAL_DATA_OK.Location = New System.Drawing.Point(204, 239)
        Me.DIAL_DATA_OK.Name = "DIAL_DATA_OK"
        Me.DIAL_DATA_OK.Size = New System.Drawing.Size(75, 23)
        Me.DIAL_DATA_OK.TabIndex = 1
        Me.DIAL_DATA_OK.Text = "Ok"
        Me.DIAL_DATA_OK.UseVisualStyleBackColor = True
        '
        'DIAL_SEL
        '
        Me.AcceptButton = Me.DIAL_DATA_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(447, 271)
        Me.Controls.Add(Me.DEL_BUT)
        Me.Controls.Add(Me.EDIT_BUT)
        Me.Controls.Add(Me.SEL_LST)
        Me.Controls.Add(Me.PCTB1)
        Me.Controls.Add(Me.DIAL_DATA_OK)
        Me.Controls.Add(Me.SEL_DATA)
        Me.Controls.Add(Me.NEW_BUT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "DIAL_SEL"
        Me.Text = GetMess(111)
        CType(Me.PCTB1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SEL_DATA.ResumeLayout(False)
        Me.SEL_DATA.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SEL_DATA As System.Windows.Forms.GroupBox
    Friend WithEvents PCTB1 As System.Windows.Forms.PictureBox
    Friend WithEvents SEL_ID As System.Windows.Forms.TextBox
    Friend WithEvents SEL_NUM_LAB As System.Windows.Forms.Label
    Friend WithEvents GRP_MEMB_LAB As System.Windows.Forms.Label
    Friend WithEvents DIAL_DATA_OK As System.Windows.Forms.Button
    Friend WithEvents NEW_BUT As System.Windows.Forms.Button
    Friend WithEvents SEL_LST As System.Windows.Forms.ListBox
    Friend WithEvents DEST_TEXT As System.Windows.Forms.TextBox
    Friend WithEvents EDIT_BUT As System.Windows.Forms.Button
    Friend WithEvents DEL_BUT As System.Windows.Forms.Button
End Class
