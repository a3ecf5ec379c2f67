<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DIAL_CFG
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PCTB1 = New System.Windows.Forms.PictureBox()
        Me.SEL_DATA = New System.Windows.Forms.GroupBox()
        Me.DEST_CMB = New System.Windows.Forms.ComboBox()
        Me.SEL_ID_CMB = New System.Windows.Forms.ComboBox()
        Me.SEL_NUM_LAB = New System.Windows.Forms.Label()
        Me.GRP_MEMB_LAB = New System.Windows.Forms.Label()
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.CANC_BUT = New System.Windows.Forms.Button()
        CType(Me.PCTB1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SEL_DATA.SuspendLayout()
        Me.SuspendLayout()
        '
        'PCTB1
        '
        Me.PCTB1.Image = My.Resources.Resources.btnDialer
        Me.PCTB1.Location = New System.Drawing.Point(289, 12)
        Me.PCTB1.Name = "PCTB1"
        Me.PCTB1.Size = New System.Drawing.Size(128, 107)
        Me.PCTB1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PCTB1.TabIndex = 6
        Me.PCTB1.TabStop = False
        '
        'SEL_DATA
        '
        Me.SEL_DATA.Controls.Add(Me.DEST_CMB)
        Me.SEL_DATA.Controls.Add(Me.SEL_ID_CMB)
        Me.SEL_DATA.Controls.Add(Me.SEL_NUM_LAB)
        Me.SEL_DATA.Controls.Add(Me.GRP_MEMB_LAB)
        Me.SEL_DATA.Location = New System.Drawing.Point(12, 12)
        Me.SEL_DATA.Name = "SEL_DATA"
        Me.SEL_DATA.Size = New System.Drawing.Size(271, 107)
        Me.SEL_DATA.TabIndex = 7
        Me.SEL_DATA.TabStop = False
        Me.SEL_DATA.Text = Global.BEST_LIB.Funzioni.GetMess(118)
        '
        'DEST_CMB
        '
        Me.DEST_CMB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DEST_CMB.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DEST_CMB.FormattingEnabled = True
        Me.DEST_CMB.Location = New System.Drawing.Point(87, 61)
        Me.DEST_CMB.Name = "DEST_CMB"
        Me.DEST_CMB.Size = New System.Drawing.Size(178, 21)
        Me.DEST_CMB.TabIndex = 12
        '
        'SEL_ID_CMB
        '
        Me.SEL_ID_CMB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SEL_ID_CMB.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.SEL_ID_CMB.FormattingEnabled = True
        Me.SEL_ID_CMB.Location = New System.Drawing.Point(87, 19)
        Me.SEL_ID_CMB.Name = "SEL_ID_CMB"
        Me.SEL_ID_CMB.Size = New System.Drawing.Size(99, 21)
        Me.SEL_ID_CMB.TabIndex = 11
        '
        'SEL_NUM_LAB
        '
        Me.SEL_NUM_LAB.AutoSize = True
        Me.SEL_NUM_LAB.BackColor = System.Drawing.SystemColors.Control
        Me.SEL_NUM_LAB.Location = New System.Drawing.Point(10, 25)
        Me.SEL_NUM_LAB.Name = "SEL_NUM_LAB"
        Me.SEL_NUM_LAB.Size = New System.Drawing.Size(44, 13)
        Me.SEL_NUM_LAB.TabIndex = 8
        Me.SEL_NUM_LAB.Text = Global.BEST_LIB.Funzioni.GetMess(115)
        '
        'GRP_MEMB_LAB
        '
        Me.GRP_MEMB_LAB.AutoSize = True
        Me.GRP_MEMB_LAB.Location = New System.Drawing.Point(10, 64)
        Me.GRP_MEMB_LAB.Name = "GRP_MEMB_LAB"
        Me.GRP_MEMB_LAB.Size = New System.Drawing.Size(71, 13)
        Me.GRP_MEMB_LAB.TabIndex = 6
        Me.GRP_MEMB_LAB.Text = Global.BEST_LIB.Funzioni.GetMess(121) & ":"
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(123, 125)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(75, 23)
        Me.OK_BUT.TabIndex = 8
        Me.OK_BUT.Text = Global.BEST_LIB.Funzioni.GetMess(23)
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'CANC_BUT
        '
        Me.CANC_BUT.Location = New System.Drawing.Point(236, 125)
        Me.CANC_BUT.Name = "CANC_BUT"
        Me.CANC_BUT.Size = New System.Drawing.Size(75, 23)
        Me.CANC_BUT.TabIndex = 9
        Me.CANC_BUT.Text = Global.BEST_LIB.Funzioni.GetMess(316)
        Me.CANC_BUT.UseVisualStyleBackColor = True
        '
        'DIAL_CFG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(421, 161)
        Me.Controls.Add(Me.CANC_BUT)
        Me.Controls.Add(Me.OK_BUT)
        Me.Controls.Add(Me.SEL_DATA)
        Me.Controls.Add(Me.PCTB1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "DIAL_CFG"
        Me.Text = Global.BEST_LIB.Funzioni.GetMess(119)
        CType(Me.PCTB1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SEL_DATA.ResumeLayout(False)
        Me.SEL_DATA.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
