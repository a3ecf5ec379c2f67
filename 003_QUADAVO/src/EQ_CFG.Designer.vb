<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EQ_CFG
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
        Me.TREB_LAB = New System.Windows.Forms.Label()
        Me.MID_LAB = New System.Windows.Forms.Label()
        Me.BASS_LAB = New System.Windows.Forms.Label()
        Me.VOL_LAB = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.OK_BUT = New System.Windows.Forms.Button()
        Me.CANC_BUT = New System.Windows.Forms.Button()
        Me.SLIDE_VOL = New System.Windows.Forms.TrackBar()
        Me.SLIDE_BASS = New System.Windows.Forms.TrackBar()
        Me.SLIDE_MID = New System.Windows.Forms.TrackBar()
        Me.SLIDE_TREB = New System.Windows.Forms.TrackBar()
        Me.NUM_VOL = New System.Windows.Forms.NumericUpDown()
        Me.NUM_BASS = New System.Windows.Forms.NumericUpDown()
        Me.NUM_MID = New System.Windows.Forms.NumericUpDown()
        Me.NUM_TREB = New System.Windows.Forms.NumericUpDown()
        Me.GRP_EQ = New System.Windows.Forms.Panel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SLIDE_VOL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SLIDE_BASS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SLIDE_MID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SLIDE_TREB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUM_VOL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUM_BASS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUM_MID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUM_TREB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GRP_EQ.SuspendLayout()
        Me.SuspendLayout()
        '
        'TREB_LAB
        '
        Me.TREB_LAB.AutoSize = True
        Me.TREB_LAB.Location = New System.Drawing.Point(464, 10)
        Me.TREB_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TREB_LAB.Name = "TREB_LAB"
        Me.TREB_LAB.Size = New System.Drawing.Size(0, 17)
        Me.TREB_LAB.TabIndex = 11
        '
        'MID_LAB
        '
        Me.MID_LAB.AutoSize = True
        Me.MID_LAB.Location = New System.Drawing.Point(375, 10)
        Me.MID_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MID_LAB.Name = "MID_LAB"
        Me.MID_LAB.Size = New System.Drawing.Size(0, 17)
        Me.MID_LAB.TabIndex = 10
        Me.MID_LAB.Visible = False
        '
        'BASS_LAB
        '
        Me.BASS_LAB.AutoSize = True
        Me.BASS_LAB.Location = New System.Drawing.Point(283, 10)
        Me.BASS_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.BASS_LAB.Name = "BASS_LAB"
        Me.BASS_LAB.Size = New System.Drawing.Size(0, 17)
        Me.BASS_LAB.TabIndex = 9
        '
        'VOL_LAB
        '
        Me.VOL_LAB.AutoSize = True
        Me.VOL_LAB.Location = New System.Drawing.Point(177, 10)
        Me.VOL_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.VOL_LAB.Name = "VOL_LAB"
        Me.VOL_LAB.Size = New System.Drawing.Size(0, 17)
        Me.VOL_LAB.TabIndex = 8
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.EQ
        Me.PictureBox1.Location = New System.Drawing.Point(4, 26)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(165, 146)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'OK_BUT
        '
        Me.OK_BUT.Location = New System.Drawing.Point(152, 229)
        Me.OK_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_BUT.Name = "OK_BUT"
        Me.OK_BUT.Size = New System.Drawing.Size(100, 28)
        Me.OK_BUT.TabIndex = 21
        Me.OK_BUT.Text = "OK"
        Me.OK_BUT.UseVisualStyleBackColor = True
        '
        'CANC_BUT
        '
        Me.CANC_BUT.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CANC_BUT.Location = New System.Drawing.Point(315, 229)
        Me.CANC_BUT.Margin = New System.Windows.Forms.Padding(4)
        Me.CANC_BUT.Name = "CANC_BUT"
        Me.CANC_BUT.Size = New System.Drawing.Size(100, 28)
        Me.CANC_BUT.TabIndex = 22
        Me.CANC_BUT.UseVisualStyleBackColor = True
        '
        'SLIDE_VOL
        '
        Me.SLIDE_VOL.Location = New System.Drawing.Point(192, 30)
        Me.SLIDE_VOL.Margin = New System.Windows.Forms.Padding(4)
        Me.SLIDE_VOL.Maximum = 13
        Me.SLIDE_VOL.Name = "SLIDE_VOL"
        Me.SLIDE_VOL.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.SLIDE_VOL.Size = New System.Drawing.Size(56, 128)
        Me.SLIDE_VOL.TabIndex = 4
        '
        'SLIDE_BASS
        '
        Me.SLIDE_BASS.Location = New System.Drawing.Point(284, 30)
        Me.SLIDE_BASS.Margin = New System.Windows.Forms.Padding(4)
        Me.SLIDE_BASS.Maximum = 8
        Me.SLIDE_BASS.Name = "SLIDE_BASS"
        Me.SLIDE_BASS.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.SLIDE_BASS.Size = New System.Drawing.Size(56, 128)
        Me.SLIDE_BASS.TabIndex = 5
        '
        'SLIDE_MID
        '
        Me.SLIDE_MID.Location = New System.Drawing.Point(378, 30)
        Me.SLIDE_MID.Margin = New System.Windows.Forms.Padding(4)
        Me.SLIDE_MID.Maximum = 8
        Me.SLIDE_MID.Name = "SLIDE_MID"
        Me.SLIDE_MID.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.SLIDE_MID.Size = New System.Drawing.Size(56, 128)
        Me.SLIDE_MID.TabIndex = 6
        '
        'SLIDE_TREB
        '
        Me.SLIDE_TREB.Location = New System.Drawing.Point(467, 30)
        Me.SLIDE_TREB.Margin = New System.Windows.Forms.Padding(4)
        Me.SLIDE_TREB.Maximum = 8
        Me.SLIDE_TREB.Name = "SLIDE_TREB"
        Me.SLIDE_TREB.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.SLIDE_TREB.Size = New System.Drawing.Size(56, 128)
        Me.SLIDE_TREB.TabIndex = 7
        '
        'NUM_VOL
        '
        Me.NUM_VOL.Location = New System.Drawing.Point(181, 165)
        Me.NUM_VOL.Margin = New System.Windows.Forms.Padding(4)
        Me.NUM_VOL.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUM_VOL.Minimum = New Decimal(New Integer() {32, 0, 0, -2147483648})
        Me.NUM_VOL.Name = "NUM_VOL"
        Me.NUM_VOL.Size = New System.Drawing.Size(57, 22)
        Me.NUM_VOL.TabIndex = 23
        '
        'NUM_BASS
        '
        Me.NUM_BASS.Location = New System.Drawing.Point(268, 165)
        Me.NUM_BASS.Margin = New System.Windows.Forms.Padding(4)
        Me.NUM_BASS.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUM_BASS.Minimum = New Decimal(New Integer() {8, 0, 0, -2147483648})
        Me.NUM_BASS.Name = "NUM_BASS"
        Me.NUM_BASS.Size = New System.Drawing.Size(57, 22)
        Me.NUM_BASS.TabIndex = 24
        '
        'NUM_MID
        '
        Me.NUM_MID.Location = New System.Drawing.Point(359, 165)
        Me.NUM_MID.Margin = New System.Windows.Forms.Padding(4)
        Me.NUM_MID.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUM_MID.Minimum = New Decimal(New Integer() {8, 0, 0, -2147483648})
        Me.NUM_MID.Name = "NUM_MID"
        Me.NUM_MID.Size = New System.Drawing.Size(57, 22)
        Me.NUM_MID.TabIndex = 25
        '
        'NUM_TREB
        '
        Me.NUM_TREB.Location = New System.Drawing.Point(447, 165)
        Me.NUM_TREB.Margin = New System.Windows.Forms.Padding(4)
        Me.NUM_TREB.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUM_TREB.Minimum = New Decimal(New Integer() {8, 0, 0, -2147483648})
        Me.NUM_TREB.Name = "NUM_TREB"
        Me.NUM_TREB.Size = New System.Drawing.Size(57, 22)
        Me.NUM_TREB.TabIndex = 26
        '
        'GRP_EQ
        '
        Me.GRP_EQ.Controls.Add(Me.PictureBox1)
        Me.GRP_EQ.Controls.Add(Me.NUM_TREB)
        Me.GRP_EQ.Controls.Add(Me.VOL_LAB)
        Me.GRP_EQ.Controls.Add(Me.NUM_MID)
        Me.GRP_EQ.Controls.Add(Me.BASS_LAB)
        Me.GRP_EQ.Controls.Add(Me.NUM_BASS)
        Me.GRP_EQ.Controls.Add(Me.SLIDE_VOL)
        Me.GRP_EQ.Controls.Add(Me.NUM_VOL)
        Me.GRP_EQ.Controls.Add(Me.MID_LAB)
        Me.GRP_EQ.Controls.Add(Me.SLIDE_TREB)
        Me.GRP_EQ.Controls.Add(Me.SLIDE_BASS)
        Me.GRP_EQ.Controls.Add(Me.TREB_LAB)
        Me.GRP_EQ.Controls.Add(Me.SLIDE_MID)
        Me.GRP_EQ.Location = New System.Drawing.Point(16, 15)
        Me.GRP_EQ.Margin = New System.Windows.Forms.Padding(4)
        Me.GRP_EQ.Name = "GRP_EQ"
        Me.GRP_EQ.Size = New System.Drawing.Size(510, 207)
        Me.GRP_EQ.TabIndex = 27
        '
        'EQ_CFG
        '
        Me.AcceptButton = Me.OK_BUT
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CANC_BUT
        Me.ClientSize = New System.Drawing.Size(538, 276)
        Me.Controls.Add(Me.GRP_EQ)
        Me.Controls.Add(Me.CANC_BUT)
        Me.Controls.Add(Me.OK_BUT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "EQ_CFG"
        Me.Text = "EQ_CFG"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SLIDE_VOL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SLIDE_BASS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SLIDE_MID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SLIDE_TREB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUM_VOL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUM_BASS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUM_MID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUM_TREB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GRP_EQ.ResumeLayout(False)
        Me.GRP_EQ.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TREB_LAB As System.Windows.Forms.Label
    Friend WithEvents MID_LAB As System.Windows.Forms.Label
    Friend WithEvents BASS_LAB As System.Windows.Forms.Label
    Friend WithEvents VOL_LAB As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents OK_BUT As System.Windows.Forms.Button
    Friend WithEvents CANC_BUT As System.Windows.Forms.Button
    Friend WithEvents SLIDE_VOL As System.Windows.Forms.TrackBar
    Friend WithEvents SLIDE_BASS As System.Windows.Forms.TrackBar
    Friend WithEvents SLIDE_MID As System.Windows.Forms.TrackBar
    Friend WithEvents SLIDE_TREB As System.Windows.Forms.TrackBar
    Friend WithEvents NUM_VOL As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUM_BASS As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUM_MID As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUM_TREB As System.Windows.Forms.NumericUpDown
    Friend WithEvents GRP_EQ As System.Windows.Forms.Panel
End Class
