<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EQ_VOL_CFG
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.VOL_LAB = New System.Windows.Forms.Label()
        Me.BASS_LAB = New System.Windows.Forms.Label()
        Me.MID_LAB = New System.Windows.Forms.Label()
        Me.TREB_LAB = New System.Windows.Forms.Label()
        Me.SLIDE_VOL = New System.Windows.Forms.TrackBar()
        Me.SLIDE_BASS = New System.Windows.Forms.TrackBar()
        Me.SLIDE_MID = New System.Windows.Forms.TrackBar()
        Me.SLIDE_TREB = New System.Windows.Forms.TrackBar()
        Me.NUM_VOL = New System.Windows.Forms.NumericUpDown()
        Me.NUM_BASS = New System.Windows.Forms.NumericUpDown()
        Me.NUM_MID = New System.Windows.Forms.NumericUpDown()
        Me.NUM_TREB = New System.Windows.Forms.NumericUpDown()
        Me.GRP_EQ = New System.Windows.Forms.Panel()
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
        'VOL_LAB
        '
        Me.VOL_LAB.AutoSize = True
        Me.VOL_LAB.Location = New System.Drawing.Point(8, 4)
        Me.VOL_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.VOL_LAB.Name = "VOL_LAB"
        Me.VOL_LAB.Size = New System.Drawing.Size(0, 17)
        Me.VOL_LAB.TabIndex = 8
        '
        'BASS_LAB
        '
        Me.BASS_LAB.AutoSize = True
        Me.BASS_LAB.Location = New System.Drawing.Point(75, 4)
        Me.BASS_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.BASS_LAB.Name = "BASS_LAB"
        Me.BASS_LAB.Size = New System.Drawing.Size(0, 17)
        Me.BASS_LAB.TabIndex = 9
        '
        'MID_LAB
        '
        Me.MID_LAB.AutoSize = True
        Me.MID_LAB.Location = New System.Drawing.Point(142, 4)
        Me.MID_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MID_LAB.Name = "MID_LAB"
        Me.MID_LAB.Size = New System.Drawing.Size(0, 17)
        Me.MID_LAB.TabIndex = 10
        '
        'TREB_LAB
        '
        Me.TREB_LAB.AutoSize = True
        Me.TREB_LAB.Location = New System.Drawing.Point(209, 4)
        Me.TREB_LAB.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TREB_LAB.Name = "TREB_LAB"
        Me.TREB_LAB.Size = New System.Drawing.Size(0, 17)
        Me.TREB_LAB.TabIndex = 11
        '
        'SLIDE_VOL
        '
        Me.SLIDE_VOL.Location = New System.Drawing.Point(8, 26)
        Me.SLIDE_VOL.Margin = New System.Windows.Forms.Padding(4)
        Me.SLIDE_VOL.Maximum = 13
        Me.SLIDE_VOL.Name = "SLIDE_VOL"
        Me.SLIDE_VOL.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.SLIDE_VOL.Size = New System.Drawing.Size(56, 128)
        Me.SLIDE_VOL.TabIndex = 4
        '
        'SLIDE_BASS
        '
        Me.SLIDE_BASS.Location = New System.Drawing.Point(75, 26)
        Me.SLIDE_BASS.Margin = New System.Windows.Forms.Padding(4)
        Me.SLIDE_BASS.Maximum = 8
        Me.SLIDE_BASS.Name = "SLIDE_BASS"
        Me.SLIDE_BASS.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.SLIDE_BASS.Size = New System.Drawing.Size(56, 128)
        Me.SLIDE_BASS.TabIndex = 5
        '
        'SLIDE_MID
        '
        Me.SLIDE_MID.Location = New System.Drawing.Point(142, 26)
        Me.SLIDE_MID.Margin = New System.Windows.Forms.Padding(4)
        Me.SLIDE_MID.Maximum = 8
        Me.SLIDE_MID.Name = "SLIDE_MID"
        Me.SLIDE_MID.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.SLIDE_MID.Size = New System.Drawing.Size(56, 128)
        Me.SLIDE_MID.TabIndex = 6
        '
        'SLIDE_TREB
        '
        Me.SLIDE_TREB.Location = New System.Drawing.Point(209, 26)
        Me.SLIDE_TREB.Margin = New System.Windows.Forms.Padding(4)
        Me.SLIDE_TREB.Maximum = 8
        Me.SLIDE_TREB.Name = "SLIDE_TREB"
        Me.SLIDE_TREB.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.SLIDE_TREB.Size = New System.Drawing.Size(56, 128)
        Me.SLIDE_TREB.TabIndex = 7
        '
        'NUM_VOL
        '
        Me.NUM_VOL.Location = New System.Drawing.Point(8, 160)
        Me.NUM_VOL.Margin = New System.Windows.Forms.Padding(4)
        Me.NUM_VOL.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUM_VOL.Minimum = New Decimal(New Integer() {32, 0, 0, -2147483648})
        Me.NUM_VOL.Name = "NUM_VOL"
        Me.NUM_VOL.Size = New System.Drawing.Size(57, 22)
        Me.NUM_VOL.TabIndex = 23
        '
        'NUM_BASS
        '
        Me.NUM_BASS.Location = New System.Drawing.Point(75, 160)
        Me.NUM_BASS.Margin = New System.Windows.Forms.Padding(4)
        Me.NUM_BASS.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUM_BASS.Minimum = New Decimal(New Integer() {8, 0, 0, -2147483648})
        Me.NUM_BASS.Name = "NUM_BASS"
        Me.NUM_BASS.Size = New System.Drawing.Size(57, 22)
        Me.NUM_BASS.TabIndex = 24
        '
        'NUM_MID
        '
        Me.NUM_MID.Location = New System.Drawing.Point(142, 160)
        Me.NUM_MID.Margin = New System.Windows.Forms.Padding(4)
        Me.NUM_MID.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUM_MID.Minimum = New Decimal(New Integer() {8, 0, 0, -2147483648})
        Me.NUM_MID.Name = "NUM_MID"
        Me.NUM_MID.Size = New System.Drawing.Size(57, 22)
        Me.NUM_MID.TabIndex = 25
        '
        'NUM_TREB
        '
        Me.NUM_TREB.Location = New System.Drawing.Point(209, 160)
        Me.NUM_TREB.Margin = New System.Windows.Forms.Padding(4)
        Me.NUM_TREB.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUM_TREB.Minimum = New Decimal(New Integer() {8, 0, 0, -2147483648})
        Me.NUM_TREB.Name = "NUM_TREB"
        Me.NUM_TREB.Size = New System.Drawing.Size(57, 22)
        Me.NUM_TREB.TabIndex = 26
        '
        'GRP_EQ
        '
        Me.GRP_EQ.Controls.Add(Me.VOL_LAB)
        Me.GRP_EQ.Controls.Add(Me.SLIDE_VOL)
        Me.GRP_EQ.Controls.Add(Me.NUM_VOL)
        Me.GRP_EQ.Controls.Add(Me.BASS_LAB)
        Me.GRP_EQ.Controls.Add(Me.SLIDE_BASS)
        Me.GRP_EQ.Controls.Add(Me.NUM_BASS)
        Me.GRP_EQ.Controls.Add(Me.MID_LAB)
        Me.GRP_EQ.Controls.Add(Me.SLIDE_MID)
        Me.GRP_EQ.Controls.Add(Me.NUM_MID)
        Me.GRP_EQ.Controls.Add(Me.TREB_LAB)
        Me.GRP_EQ.Controls.Add(Me.SLIDE_TREB)
        Me.GRP_EQ.Controls.Add(Me.NUM_TREB)
        Me.GRP_EQ.Location = New System.Drawing.Point(0, 0)
        Me.GRP_EQ.Margin = New System.Windows.Forms.Padding(4)
        Me.GRP_EQ.Name = "GRP_EQ"
        Me.GRP_EQ.Size = New System.Drawing.Size(276, 190)
        Me.GRP_EQ.TabIndex = 27
        '
        'EQ_VOL_CFG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GRP_EQ)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "EQ_VOL_CFG"
        Me.Size = New System.Drawing.Size(283, 198)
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
    Friend WithEvents VOL_LAB As System.Windows.Forms.Label
    Friend WithEvents BASS_LAB As System.Windows.Forms.Label
    Friend WithEvents MID_LAB As System.Windows.Forms.Label
    Friend WithEvents TREB_LAB As System.Windows.Forms.Label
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
